' Plots live readings from the shared K1 data object on a chart, one point per timer tick, and can
' also load a semicolon-separated log file and show it offline. The checked list box picks which
' series are drawn: in live mode its checks are copied into the enable_ flags that updateChart
' reads, and in offline mode each change in the selection rebuilds every series from the parsed
' arrays. Logging to disk is not done here; the buttons only set writeToFile on the shared device
' object to different numeric values. The Tag of btnStart and btnSave holds 0 or 1, and that digit
' is put in front of the msg key to pick the caption.
Imports TalriZo

Public Class frmK1Logger
    Implements iSetLanguage

#Region "Variables (Public)"
    ''' <summary>
    ''' Number of fields in one log frame: a timestamp followed by 12 numeric values.
    ''' </summary>
    Const dataFrameSizeLogger As Integer = 13
    Public myK1 As clsDeviceUVC.clsK1Data
    Public myclassUVC As clsDeviceUVC
    Public myUVCform As frmDeviceUVC
    ''' <summary>
    ''' X position of the next live point and, in live mode, also the number of points already in
    ''' the "dummy" series; updateChart indexes that series with it, so both must be reset together.
    ''' </summary>
    Private pointIndexer As UInt32
    Public strTempFile As String
    ' Liste der aktiven/inaktiven LogFelder
    Private enable_Voltage As Boolean = False
    Private enable_deviceState As Boolean = False
    Private enable_processState As Boolean = False
    Private enable_temperatur As Boolean = False
    Private enable_inputSignal As Boolean = False
    Private enable_outputSignal As Boolean = False
    Private enable_uvSignal As Boolean = False
    Private enable_uvPowerSignal As Boolean = False
    Private stopLogging As Boolean
    ''' <summary>
    ''' True while a loaded file is shown; btnSave then acts as "close file" and
    ''' CheckedListBox1_SelectedIndexChanged redraws from a1..a8.
    ''' </summary>
    Private offlineData As Boolean = False
    ''' <summary>
    ''' One timestamp per loaded data row, used as axis labels offline.
    ''' </summary>
    Private labelDateTime() As DateTime
    ''' <summary>
    ''' Loaded values, one row per frame and 12 columns per row.
    ''' </summary>
    Dim dataBind(1, 1) As Int32
    ''' <summary>
    ''' Single columns taken from dataBind so that each series can be filled by index.
    ''' </summary>
    Dim a1() As Integer
    Dim a2() As Integer
    Dim a3() As Integer
    Dim a4() As Integer
    Dim a5() As Integer
    Dim a6() As Integer
    Dim a7() As Integer
    Dim a8() As Integer
#End Region


    ''' <summary>
    ''' The chart gets six sevenths of the form width and the panel one seventh. The timer and the
    ''' start and view buttons stay off until an item is checked in the list.
    ''' </summary>
    Public Sub New(ByRef k1Data As clsDeviceUVC.clsK1Data, ByRef myUVCclass As clsDeviceUVC, ByRef myUVCform As frmDeviceUVC)
        InitializeComponent()

        ChartK1Logger.Width = Me.Width * 6 / 7
        Panel1.Width = Me.Width / 7
        pointIndexer = 0

        TimerK1Logger.Enabled = False
        btnStart.Enabled = False
        btnViewMode.Enabled = False

        ReDim labelDateTime(0)
        myK1 = k1Data
        myclassUVC = myUVCclass
        Me.myUVCform = myUVCform
    End Sub

#Region "Timers"

    Private Sub updateChart(ByRef e As Object)
        ' Logger x-Achse anzeige läuft mit 
        ChartK1Logger.ChartAreas(0).AxisX.Maximum = pointIndexer + 2
        ChartK1Logger.ChartAreas(0).AxisX.Minimum = pointIndexer - 50

        ' Batches the point additions so that each series redraws once, at ResumeUpdates, rather
        ' than once per point.
        ChartK1Logger.Series("UV-Signal (Sensor)").Points.SuspendUpdates()
        ChartK1Logger.Series("Stromsignal (out)").Points.SuspendUpdates()
        ChartK1Logger.Series("Ausgang (Flamme)").Points.SuspendUpdates()
        ChartK1Logger.Series("Taster").Points.SuspendUpdates()
        ChartK1Logger.Series("Temperatur").Points.SuspendUpdates()
        ChartK1Logger.Series("Betriebsstatus").Points.SuspendUpdates()
        ChartK1Logger.Series("Gerätestatus").Points.SuspendUpdates()
        ChartK1Logger.Series("Netzspannung").Points.SuspendUpdates()

        If enable_Voltage = True Then
            ChartK1Logger.Series("Netzspannung").Points.AddXY(pointIndexer, myK1.Netzspannung)
        End If

        If enable_deviceState = True Then
            ChartK1Logger.Series("Gerätestatus").Points.AddXY(pointIndexer, myK1.StatusGeraet)
        End If

        If enable_processState = True Then
            ChartK1Logger.Series("Betriebsstatus").Points.AddXY(pointIndexer, myK1.StatusBetrieb)
        End If

        If enable_temperatur = True Then
            ChartK1Logger.Series("Temperatur").Points.AddXY(pointIndexer, myK1.Temperature)
        End If

        If enable_inputSignal = True Then
            ChartK1Logger.Series("Taster").Points.AddXY(pointIndexer, myK1.Inputs)
        End If

        If enable_outputSignal = True Then
            ChartK1Logger.Series("Ausgang (Flamme)").Points.AddXY(pointIndexer, myK1.Outputs)
        End If

        If enable_uvSignal = True Then
            ChartK1Logger.Series("Stromsignal (out)").Points.AddXY(pointIndexer, myK1.UV_Signal)
        End If

        If enable_uvPowerSignal = True Then
            ChartK1Logger.Series("UV-Signal (Sensor)").Points.AddXY(pointIndexer, myK1.UV_Strom)
        End If

        ' A transparent series with a constant Y of 10 carries one point per tick, so that every X
        ' position has a time-of-day axis label even when no other series is enabled.
        ChartK1Logger.Series("dummy").Color = Color.Transparent
        ChartK1Logger.Series("dummy").Points.AddXY(pointIndexer, 10)
        ' Item(pointIndexer) is the point just added only if the dummy series holds exactly
        ' pointIndexer points before this call.
        ChartK1Logger.Series("dummy").Points.Item(pointIndexer).AxisLabel = DateTime.Now.ToString("HH:mm:ss:FFF")

        pointIndexer += 1
        ' Once more points exist than the view width, the scroll view is moved by one per tick so
        ' that the newest point stays visible.
        If pointIndexer > ChartK1Logger.ChartAreas("ChartArea1").AxisX.ScaleView.Size Then
            ChartK1Logger.ChartAreas("ChartArea1").AxisX.ScaleView.Position += 1
        End If

        ChartK1Logger.Series("UV-Signal (Sensor)").Points.ResumeUpdates()
        ChartK1Logger.Series("Stromsignal (out)").Points.ResumeUpdates()
        ChartK1Logger.Series("Ausgang (Flamme)").Points.ResumeUpdates()
        ChartK1Logger.Series("Taster").Points.ResumeUpdates()
        ChartK1Logger.Series("Temperatur").Points.ResumeUpdates()
        ChartK1Logger.Series("Betriebsstatus").Points.ResumeUpdates()
        ChartK1Logger.Series("Gerätestatus").Points.ResumeUpdates()
        ChartK1Logger.Series("Netzspannung").Points.ResumeUpdates()

        ChartK1Logger.Invalidate()
    End Sub

    Private Sub TimerK1Logger_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerK1Logger.Tick
        updateChart(myK1)
    End Sub

#End Region

#Region "doSomeWork"
    ''' <summary>
    ''' Unchecks every list item without changing the enable_ flags.
    ''' </summary>
    Private Sub clearAllListBoxEntrys()
        For i As Integer = 0 To CheckedListBox1.Items.Count - 1
            CheckedListBox1.SetItemChecked(i, False)
        Next
    End Sub

    ''' <summary>
    ''' Resets all live-mode flags. setStateCLB only ever sets flags to True, so this must run first
    ''' or unchecked series would keep logging.
    ''' </summary>
    Private Sub clearLogRTvar()
        enable_Voltage = False
        enable_deviceState = False
        enable_processState = False
        enable_temperatur = False
        enable_inputSignal = False
        enable_outputSignal = False
        enable_uvSignal = False
        enable_uvPowerSignal = False
    End Sub

    ''' <summary>
    ''' Empties every series, including "dummy", which keeps the point count in step with a
    ''' pointIndexer reset to 0.
    ''' </summary>
    Private Sub clearSeries()
        ChartK1Logger.Series("Netzspannung").Points.Clear()
        ChartK1Logger.Series("Gerätestatus").Points.Clear()
        ChartK1Logger.Series("Betriebsstatus").Points.Clear()
        ChartK1Logger.Series("Temperatur").Points.Clear()
        ChartK1Logger.Series("Taster").Points.Clear()
        ChartK1Logger.Series("Ausgang (Flamme)").Points.Clear()
        ChartK1Logger.Series("UV-Signal (Sensor)").Points.Clear()
        ChartK1Logger.Series("Stromsignal (out)").Points.Clear()
        ChartK1Logger.Series("dummy").Points.Clear()
    End Sub

#End Region

#Region "GUI Controls"

    ''' <summary>
    ''' Stops live plotting, resets the Start caption and restarts the X position at 0. It sets
    ''' writeToFile to 3, the same value that btnExit_Click writes.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ' Aktualsierung des Timers stoppen
        TimerK1Logger.Enabled = False
        btnStart.Tag = 0
        btnStart.Text = msg(CStr(btnStart.Tag) & "start")

        myclassUVC.writeToFile = 3

        ' clear series
        clearSeries()

        ' X-Achse logger anzeige ruecksetzen
        ChartK1Logger.ChartAreas("ChartArea1").AxisX.ScaleView.Position = 0
        pointIndexer = 0
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' With a loaded file shown, this button acts as "close file": it drops the offline data,
        ' clears the checks and series, and returns the buttons to live mode with Start disabled
        ' until something is checked again.
        If offlineData = True Then
            pointIndexer = 0
            offlineData = False
            clearLogRTvar()
            clearAllListBoxEntrys()
            clearSeries()
            btnClear.Visible = True
            btnClear.Enabled = False
            btnViewMode.Visible = True
            btnStart.Visible = True
            btnStart.Enabled = False
            btnSave.Tag = 0
            btnSave.Text = msg(CStr(btnSave.Tag) & "save")
        ElseIf myclassUVC.writeToFile <> 0 Then
            ' save new logFile
            Dim mySaveFileDlg As New SaveFileDialog
            mySaveFileDlg.Filter = "csv files (*.csv)|*.csv|All files (*.*)|*.*"
            mySaveFileDlg.Title = "Save a log File"
            ' The dialog result is not checked. A cancel leaves FileName empty, so the file block
            ' below is skipped, but writeToFile is still set to 5.
            mySaveFileDlg.ShowDialog()

            ' If the file name is not an empty string open it for saving .
            If mySaveFileDlg.FileName <> "" Then
                myK1.Filename = mySaveFileDlg.FileName.ToString
                ' OpenFile creates or truncates the chosen file; it is closed at once, so only an
                ' empty file exists here and the name is handed on through myK1.Filename.
                Dim fs As IO.FileStream = mySaveFileDlg.OpenFile
                fs.Close()
            End If

            myclassUVC.writeToFile = 5

            ' stop actualizing timer
            TimerK1Logger.Enabled = False
            btnStart.Tag = 0
            btnStart.Text = msg(CStr(btnStart.Tag) & "start")
        End If
    End Sub

    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        Dim myOpenFileDlg As New OpenFileDialog
        ' Any failure while reading or parsing, such as a non-date timestamp or a non-numeric
        ' value, lands in the Catch block, which restores the live-mode buttons and state.
        If myOpenFileDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            Try
                Dim logfile As New IO.StreamReader(myOpenFileDlg.FileName)
                Dim strTempFile As String = logfile.ReadToEnd.ToString
                Dim strNextValue As UInteger
                Dim StrArr() As String
                logfile.Close()

                StrArr = strTempFile.Split(";")

                ReDim a1(0)
                ReDim a2(0)
                ReDim a3(0)
                ReDim a4(0)
                ReDim a5(0)
                ReDim a6(0)
                ReDim a7(0)
                ReDim a8(0)

                btnSave.Tag = 1
                btnSave.Text = msg(CStr(btnSave.Tag) & "save")
                btnStart.Visible = False
                btnViewMode.Visible = False

                offlineData = True
                ' Example: a file with a header frame and two data frames ending in ";" splits
                ' into 40 parts. 40/13 is about 3.08, minus 2 gives 1.08, which rounds to 1, so
                ' there are rows 0..1. The loop starts at 13 to skip the first frame. At i=13 it
                ' reads the date and StrArr(14..25) into row 0, then i becomes 25 and the Next
                ' makes it 26. At i=26 it fills row 1 from StrArr(27..38). The last part, index
                ' 39, is never read.
                If StrArr.Length > 1 Then
                    ReDim dataBind(((StrArr.Length / dataFrameSizeLogger) - 2), 11)
                    ReDim labelDateTime(((StrArr.Length / dataFrameSizeLogger) - 2))
                    For i As ULong = dataFrameSizeLogger To StrArr.Length - 2
                        If (i Mod 13 = 0) Then
                            labelDateTime((i / dataFrameSizeLogger) - 1) = Convert.ToDateTime(StrArr(i))
                        End If

                        For s As UInteger = 1 To 12
                            strNextValue = Convert.ToInt32(StrArr(i + s).ToString)
                            dataBind((i / 13) - 1, s - 1) = strNextValue
                        Next
                        i = i + 12
                    Next

                    ' dataBind.Length counts rows times 12, so dividing by 12 gives the row count
                    ' again: 24/12-1 = 1, giving two elements each.
                    ReDim a1((dataBind.Length / 12) - 1)
                    ReDim a2((dataBind.Length / 12) - 1)
                    ReDim a3((dataBind.Length / 12) - 1)
                    ReDim a4((dataBind.Length / 12) - 1)
                    ReDim a5((dataBind.Length / 12) - 1)
                    ReDim a6((dataBind.Length / 12) - 1)
                    ReDim a7((dataBind.Length / 12) - 1)
                    ReDim a8((dataBind.Length / 12) - 1)

                    ' a1..a4 take columns 0..3 and a5..a8 take columns 5..8; columns 4 and 9..11
                    ' are not copied.
                    For s As UInteger = 0 To a1.Length - 1
                        a1(s) = dataBind(s, 0)
                        a2(s) = dataBind(s, 1)
                        a3(s) = dataBind(s, 2)
                        a4(s) = dataBind(s, 3)
                        a5(s) = dataBind(s, 5)
                        a6(s) = dataBind(s, 6)
                        a7(s) = dataBind(s, 7)
                        a8(s) = dataBind(s, 8)
                    Next
                End If

                clearSeries()
                ' Checks every item and sets the matching flags, then calls the selection handler
                ' directly so that the chart is drawn from the loaded arrays at once.
                setallItemCheckedCLB()
                setStateCLB()
                CheckedListBox1_SelectedIndexChanged(sender, e)

            Catch ex As Exception
                MessageBox.Show(msg("FileOpen"))
                clearSeries()
                pointIndexer = 0
                btnSave.Tag = 0
                btnSave.Text = msg(CStr(btnSave.Tag) & "save")
                btnStart.Visible = True
                btnViewMode.Visible = True
                offlineData = False
            End Try
        End If
    End Sub


    Private Sub setallItemCheckedCLB()
        For i As Integer = 0 To CheckedListBox1.Items.Count - 1
            CheckedListBox1.SetItemCheckState(i, CheckState.Checked)
        Next
    End Sub

    ''' <summary>
    ''' Maps each checked item's text onto its enable_ flag. Any text not listed here is ignored.
    ''' </summary>
    Private Sub setStateCLB()
        For Each x As Object In CheckedListBox1.CheckedItems
            Select Case x.ToString
                Case "Netzspannung"
                    enable_Voltage = True
                Case "Gerätestatus"
                    enable_deviceState = True
                Case "Betriebsstatus"
                    enable_processState = True
                Case "Temperatur"
                    enable_temperatur = True
                Case "Taster"
                    enable_inputSignal = True
                Case "Ausgang (Flamme)"
                    enable_outputSignal = True
                Case "UV-Signal (Sensor)"
                    enable_uvSignal = True
                Case "Stromsignal (out)"
                    enable_uvPowerSignal = True
            End Select
        Next
    End Sub

    Private Sub btStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click

        ' Toggles on the timer state. Starting also re-reads the checked items into the flags, and
        ' resuming after a stop moves the view back to the last 50 points.
        If TimerK1Logger.Enabled = False Then
            If pointIndexer <> 0 Then
                ChartK1Logger.ChartAreas("ChartArea1").AxisX.ScaleView.Position = pointIndexer - 50
            End If

            btnStart.Tag = 1
            btnStart.Text = msg("Stop")
            btnViewMode.Enabled = False
            clearLogRTvar()
            setStateCLB()

            ' With nothing checked the timer stays off, but writeToFile is still set to 1 below.
            If CheckedListBox1.CheckedItems.Count = 0 Then
                TimerK1Logger.Enabled = False
                btnStart.Enabled = False
                btnClear.Enabled = False
                btnViewMode.Enabled = False
            Else
                TimerK1Logger.Enabled = True
                btnStart.Enabled = True
                btnClear.Enabled = True
            End If

            myclassUVC.writeToFile = 1
        Else
            ' Stopping keeps the plotted points and pointIndexer, so a later start carries on at
            ' the same X position; it also allows view mode.
            btnStart.Tag = 0
            btnStart.Text = msg(CStr(btnStart.Tag) & "start")

            TimerK1Logger.Enabled = False
            btnViewMode.Enabled = True
            myclassUVC.writeToFile = 4
        End If
    End Sub

    Private Sub ChartK1Logger_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChartK1Logger.Resize
        ' Keeps the chart filling the width left beside the panel.
        ChartK1Logger.Width = Me.Width - Panel1.Width
    End Sub

#End Region

#Region "Loade Form"

    Private Sub frmK1Logger_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Mono shrinks an AutoSize (GrowAndShrink) form with docked content below its MinimumSize.
        AutoSize = False
        If Width < MinimumSize.Width Or Height < MinimumSize.Height Then Size = MinimumSize
        'Legende anpassen
        Dim p As Pen = New Pen(Color.Blue, 3)
        Dim p1 As Pen = New Pen(Color.Red, 3)
        Dim p2 As Pen = New Pen(Color.Green, 3)
        Dim p3 As Pen = New Pen(Color.Orange, 3)
        Dim p4 As Pen = New Pen(Color.Gray, 3)
        Dim p5 As Pen = New Pen(Color.Fuchsia, 3)
        Dim p6 As Pen = New Pen(Color.Cyan, 3)
        Dim r As Rectangle
        r.Width = pcbLegend.Width
        r.Height = pcbLegend.Height

        Dim bmp = New Bitmap(pcbLegend.Width, pcbLegend.Height)
        pcbLegend.DrawToBitmap(bmp, r)

        Dim g = Graphics.FromImage(bmp)
        g.DrawLine(p, 5, 5, 40, 5)
        g.DrawLine(p1, 5, 20, 40, 20)
        g.DrawLine(p2, 5, 35, 40, 35)
        g.DrawLine(p3, 5, 50, 40, 50)
        g.DrawLine(p4, 5, 65, 40, 65)
        g.DrawLine(p6, 5, 80, 40, 80)
        g.DrawLine(p5, 5, 95, 40, 95)
        g.Dispose()
        p.Dispose()
        p1.Dispose()
        p2.Dispose()
        p3.Dispose()
        p4.Dispose()
        p5.Dispose()
        p6.Dispose()

        pcbLegend.Image = bmp

        SetLanguage(Trans.CurrentLanguage)
    End Sub

    Private Sub CheckedListBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckedListBox1.SelectedIndexChanged
        ' disable LogButton, if no variable is choosen.
        If CheckedListBox1.CheckedItems.Count = 0 Then
            btnStart.Enabled = False
            btnViewMode.Enabled = False
        Else
            btnStart.Enabled = True
        End If

        ' btStart_Click sees the timer running and takes its stop branch, so changing the
        ' selection during live logging stops it.
        If TimerK1Logger.Enabled = True Then
            btStart_Click(sender, e)
        End If

        ' Offline, every series is rebuilt from scratch. AddY numbers the points 0,1,2..., and
        ' these line up with the dummy points added at X=w, which carry the loaded timestamps as
        ' labels.
        If offlineData Then
            clearSeries()
            If CheckedListBox1.CheckedItems.Count <> 0 Then
                For w As Long = 0 To a1.Length - 1
                    For Each x As Object In CheckedListBox1.CheckedItems
                        Select Case x.ToString
                            Case "Netzspannung"
                                ChartK1Logger.Series("Netzspannung").Points.AddY(a1(w))
                            Case "Gerätestatus"
                                ChartK1Logger.Series("Gerätestatus").Points.AddY(a2(w))
                            Case "Betriebsstatus"
                                ChartK1Logger.Series("Betriebsstatus").Points.AddY(a3(w))
                            Case "Temperatur"
                                ChartK1Logger.Series("Temperatur").Points.AddY(a4(w))
                            Case "Taster"
                                ChartK1Logger.Series("Taster").Points.AddY(a5(w))
                            Case "Ausgang (Flamme)"
                                ChartK1Logger.Series("Ausgang (Flamme)").Points.AddY(a6(w))
                            Case "UV-Signal (Sensor)"
                                ChartK1Logger.Series("Stromsignal (out)").Points.AddY(a7(w))
                            Case "Stromsignal (out)"
                                ChartK1Logger.Series("UV-Signal (Sensor)").Points.AddY(a8(w))
                        End Select
                    Next
                    ChartK1Logger.Series("dummy").Color = Color.Transparent
                    ChartK1Logger.Series("dummy").Points.AddXY(w, 10)
                    ChartK1Logger.Series("dummy").Points(w).AxisLabel = labelDateTime(w).ToString("HH:mm:ss:fff")
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Closing the form by any means goes through the same path as the Exit button.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        btnExit_Click(sender, e)
    End Sub

    Private Sub btnViewMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewMode.Click
        ' A minimum of -1 shows from the first point and the scroll bar lets the user page through
        ' everything recorded; updateChart sets the axis limits again on the next tick.
        ChartK1Logger.ChartAreas(0).AxisX.Minimum = -1
        ChartK1Logger.ChartAreas(0).AxisX.ScrollBar.Enabled = True
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Sets writeToFile to 3 and enables the owner form's logger button again before the form
        ' is disposed.
        myclassUVC.writeToFile = 3
        myUVCform.btnK1Logger.Enabled = True
        Dispose()
    End Sub

#End Region

    Public Sub SetLanguage(Optional ByVal lang As clsDLLMLSupport.eLanguage = 0) Implements iSetLanguage.SetLanguage
        If lang = 0 Then lang = 0
        Trans.CurrentLanguage = lang
        'Übersetzen
        Dim o As Object() = New Object() {}
        Trans.SetLanguage(Me, o, lang)

        ' The Tag digit picks the translated caption, so after a language switch each button keeps
        ' showing its current state.
        If btnStart.Tag = 0 Then
            btnStart.Text = msg("0start")
        Else
            btnStart.Text = msg("1start")
        End If

        If btnSave.Tag = 0 Then
            btnSave.Text = msg("0save")
        Else
            btnSave.Text = msg("1save")
        End If
        btnClear.Text = msg("0loeschen")

    End Sub


    Public Sub Disable_enable_buttons()
        ' Online, the buttons are shown and Start is enabled only if something is checked; the
        ' timer then runs again only when the Tag says logging was active. Offline, logging stops
        ' and the logging buttons are hidden.
        If myUVCform.myDevice.Identification.BeOnline = True Then             ' Gerät im online Modus
            btnSave.Visible = True
            btnStart.Visible = True
            btnViewMode.Visible = True
            btnSave.Enabled = True
            btnStart.Enabled = False
            If Not CheckedListBox1.CheckedItems.Count = 0 Then
                If btnStart.Tag = 1 Then
                    TimerK1Logger.Enabled = True
                Else
                    TimerK1Logger.Enabled = False
                End If
                btnStart.Text = msg(CStr(btnStart.Tag) & "start")
                btnStart.Enabled = True
                btnStart.Visible = True
            End If
        Else
            TimerK1Logger.Enabled = False
            btnSave.Visible = False
            btnStart.Visible = False
            btnViewMode.Visible = False
        End If
    End Sub
End Class
