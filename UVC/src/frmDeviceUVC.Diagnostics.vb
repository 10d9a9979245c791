' Shows a device's stored diagnostic history, saves parameters and statistics to files, lays out
' the statistics tab pages and starts reads of output and event data. History flows from
' myDevice.K9_Hist_Stream into the diagnostic group box through ShowDiag, and into
' myDevice.Statisticscontent through SetStatContent. BtnSaveStat then writes Statisticscontent
' line by line to a text file. Read buttons share a pattern: a DataRW flag blocks a second start,
' and TimerK5 is enabled only after the device accepts the request. Resize handlers place controls
' from PanelOffset, which New sets after InitializeComponent.
Imports System.Windows.Forms
Imports UVC.clsDeviceUVC
Imports UVC.clsBuS

Partial Public Class frmDeviceUVC
    Inherits System.Windows.Forms.Form
    Implements TalriZo.iSetLanguage
    Dim pointIndex As Integer = 0


    ''' <summary>
    ''' Fills the diagnostic group box from history entry ndx, or hides the box when checked is
    ''' False. Hiding exits early and leaves the old contents in place; they are cleared on the next
    ''' show. Entry ndx must exist in K9_Hist_Stream.
    ''' </summary>
    Private Sub ShowDiag(ByVal ndx As UInt16, ByVal checked As Boolean)
        Dim ECodeSum As UInt16
        Dim sRalravioBitBed As String
        Dim Tempnum, TempFC As Integer
        GrpBxDiagHist.Visible = checked

        If checked = False Then Exit Sub

        ' Controls are cleared before the validity check, so an entry that is not valid shows
        ' empty fields rather than the previous entry's data.
        LstBxErrorInputs1.Items.Clear() : LstBxErrorInputs2.Items.Clear()
        TxtBxDiagErrorcode1.Text = "" : TxtBxDiagErrorcode2.Text = ""
        TxtBxDiagStep.Text = ""
        LstBxErrorInputs1.ScrollAlwaysVisible = False
        LstBxErrorInputs2.ScrollAlwaysVisible = False

        If myDevice.K9_Hist_Stream(ndx).valid = True Then
            TxtBxDiagErrorcode1.Text = (myDevice.K9_Hist_Stream(ndx).ECode_s).ToString
            ECodeSum = myDevice.K9_Hist_Stream(ndx).ECode_L
            ' Splits ECode_L into its high byte and low byte. For example, 773 gives 773 \ 256 = 3
            ' and 773 Mod 256 = 5, shown as "M: 3 FC: 5".
            Tempnum = ECodeSum \ 256 : TempFC = ECodeSum Mod 256
            TxtBxDiagErrorcode2.Text = "M: " & Tempnum.ToString & " FC: " & TempFC.ToString
            TxtBxDiagStep.Text = (myDevice.K9_Hist_Stream(ndx).uStep).ToString()

            'Scan inputs
            For ubitcnt As UInt16 = 0 To 31
                ' A bit set in uError marks input ubitcnt as part of the error, and its caption is
                ' taken from CbBxInputCaptions at the same index. That combo box therefore needs
                ' an item for every bit number that can be set. The Input bit adds ON or OFF, and
                ' the Diag bit chooses the list. Example: bit 3 set in uError and Diag but clear
                ' in Input puts "<caption 3> OFF" in LstBxErrorInputs1.
                If (myDevice.K9_Hist_Stream(ndx).uError And (1 << ubitcnt)) > 0 Then
                    sRalravioBitBed = CbBxInputCaptions.Items(ubitcnt).ToString
                    If (myDevice.K9_Hist_Stream(ndx).Input And (1 << ubitcnt)) > 0 Then
                        sRalravioBitBed = sRalravioBitBed & " ON"
                    Else
                        sRalravioBitBed = sRalravioBitBed & " OFF"
                    End If
                    If (myDevice.K9_Hist_Stream(ndx).Diag And (1 << ubitcnt)) > 0 Then
                        LstBxErrorInputs1.Items.Add(sRalravioBitBed)
                    Else
                        LstBxErrorInputs2.Items.Add(sRalravioBitBed)

                    End If
                End If
            Next

            ' Scroll bars are forced on only when a list holds more than two entries. Otherwise
            ' they stay off, as reset at the top of the method.
            If LstBxErrorInputs2.Items.Count > 2 Then LstBxErrorInputs2.ScrollAlwaysVisible = True
            If LstBxErrorInputs1.Items.Count > 2 Then LstBxErrorInputs1.ScrollAlwaysVisible = True


        End If
    End Sub

    'sub to show an Error-Input-Group
    Private Sub BtnDiag1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDiag1.Click
        ' Each diagnostic button shows the history entry one below its own number (button 1 shows
        ' index 0), then moves focus to the matching error text box.
        ShowDiag(0, True)
        TxtBxError1.Select()
    End Sub

    Private Sub BtnDiag2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDiag2.Click
        ShowDiag(1, True) : TxtBxError2.Select()
    End Sub
    Private Sub BtnDiag3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDiag3.Click
        ShowDiag(2, True) : TxtBxError3.Select()
    End Sub
    Private Sub BtnDiag4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDiag4.Click
        ShowDiag(3, True) : TxtBxError4.Select()
    End Sub
    Private Sub BtnDiag5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDiag5.Click
        ShowDiag(4, True) : TxtBxError5.Select()
    End Sub
    Private Sub BtnDiag6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDiag6.Click
        ShowDiag(5, True) : TxtBxError6.Select()
    End Sub
    Private Sub BtnDiag7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDiag7.Click
        ShowDiag(6, True) : TxtBxError7.Select()
    End Sub
    Private Sub BtnDiag8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDiag8.Click
        ShowDiag(7, True) : TxtBxError8.Select()
    End Sub
    Private Sub BtnDiag9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDiag9.Click
        ShowDiag(8, True) : TxtBxError9.Select()
    End Sub
    Private Sub BtnDiag10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDiag10.Click
        ShowDiag(9, True) : TxtBxError10.Select()
    End Sub

    ''' <summary>
    ''' Clears the parameter view first, then converts and shows K5Paras only when project data has
    ''' been loaded. SetParaContent runs in both cases, so Parametercontent is rebuilt even when
    ''' nothing is shown.
    ''' </summary>
    Private Sub BtnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLoad.Click
        ClearParameter()
        If myDevice.K5Paras.ProjectdataLoaded Then
            myDevice.ConvertLoadedData(myDevice.K5Paras)
            ShowParas(myDevice.K5Paras, True)
            ProgBarParas.Visible = False
        Else
            MessageBox.Show("No data loaded!")
        End If

        SetParaContent()

    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Dim isOK As Boolean = True
        Dim sDataDir As String

        ' validate_Paras and check_Paras must both pass before anything is copied from the dialog
        ' to the project.
        isOK = validate_Paras()

        If isOK = False Then
            MessageBox.Show("Parameter not OK!")
            Exit Sub
        End If

        'Check all parameters
        If check_Paras() And isOK Then
            'copy the Parameter from GUI to Project
            Paras_from_dlg()
            'Save the parameter to file
            sDataDir = myDevice.Identification.sProjectFolder

            ' The project folder must already exist. The device file is named from sDeviceKey with
            ' the .dev extension inside it.
            If My.Computer.FileSystem.DirectoryExists(sDataDir) Then
                sDataDir = sDataDir & "\" & myDevice.Identification.sDeviceKey & ".dev"
                ' Temporarily puts Writedata into Busdata for SaveContent, keeping the old Busdata
                ' in ProjectData. The loop after the save restores Busdata from ProjectData and
                ' only then sets ProjectData to Writedata. Swapping those two steps would lose the
                ' original Busdata.
                For i As Integer = 0 To myDevice.K5Paras.ViewItemInfonumber.Length - 1
                    myDevice.K5Paras.ViewItemInfonumber(i).ProjectData = myDevice.K5Paras.ViewItemInfonumber(i).Busdata
                    myDevice.K5Paras.ViewItemInfonumber(i).Busdata = myDevice.K5Paras.ViewItemInfonumber(i).Writedata
                Next
                myDevice.SaveContent(sDataDir)
                For i As Integer = 0 To myDevice.K5Paras.ViewItemInfonumber.Length - 1
                    myDevice.K5Paras.ViewItemInfonumber(i).Busdata = myDevice.K5Paras.ViewItemInfonumber(i).ProjectData
                    myDevice.K5Paras.ViewItemInfonumber(i).ProjectData = myDevice.K5Paras.ViewItemInfonumber(i).Writedata
                Next
                SetParaContent()
                ' Once saved, the project counts as loaded, so the button states are refreshed to
                ' match.
                myDevice.K5Paras.ProjectdataLoaded = True
                Disable_enable_buttons()

                MessageBox.Show("File saved")
            Else
                MessageBox.Show("No project saved! Please save project-file first.")
            End If
        Else

            MessageBox.Show("Parameter not OK!")
        End If

    End Sub

    ''' <summary>
    ''' Resets Parametercontent to a single line holding the form caption, creating the list if it
    ''' does not exist yet.
    ''' </summary>
    Private Sub SetParaContent()
        Dim sLine As String
        sLine = ""

        If (IsNothing(myDevice.Parametercontent)) Then myDevice.Parametercontent = New List(Of String)

        myDevice.Parametercontent.Clear()
        myDevice.Parametercontent.Add(Me.Text)


    End Sub

    ''' <summary>
    ''' Rebuilds Statisticscontent as semicolon-separated lines: user statistics, overall
    ''' statistics, then history, with a blank line between sections. Clearing first stops repeated
    ''' saves from piling up lines.
    ''' </summary>
    Private Sub SetStatContent()
        Dim csv, sLine As String

        sLine = ""

        If (IsNothing(myDevice.Statisticscontent)) Then myDevice.Statisticscontent = New List(Of String)

        myDevice.Statisticscontent.Clear()
        myDevice.Statisticscontent.Add(TbPgUserStat_.Text)
        myDevice.Statisticscontent.Add(GrpBxUserCounter1.Text)
        AddEditVisuItems(myDevice.UserCounterEdit)
        myDevice.Statisticscontent.Add(GrpBxUserErrors1.Text)
        AddEditVisuItems(myDevice.UserStatEdit)

        myDevice.Statisticscontent.Add("")
        myDevice.Statisticscontent.Add(TbPgStat_ges.Text)
        myDevice.Statisticscontent.Add(GrpBxCounter1.Text)
        AddEditVisuItems(myDevice.RalravioCounterEdit)
        myDevice.Statisticscontent.Add(GrpBxErrors1.Text)
        AddEditVisuItems(myDevice.RalravioStatEdit)

        myDevice.Statisticscontent.Add("")
        myDevice.Statisticscontent.Add(TbPgStat_Hist.Text)
        ' The empty middle field lines this row up with the three-column error rows below (label;
        ' error; hour).
        myDevice.Statisticscontent.Add(LblAktuell.Text & ";;" & TxtBxHistAktBetriebstd.Text)

        myDevice.Statisticscontent.Add(LblError1.Text & ";" & TxtBxError1.Text & ";" & TxtBxErrorHour1.Text)
        myDevice.Statisticscontent.Add(LblError2.Text & ";" & TxtBxError2.Text & ";" & TxtBxErrorHour2.Text)
        myDevice.Statisticscontent.Add(LblError3.Text & ";" & TxtBxError3.Text & ";" & TxtBxErrorHour3.Text)
        myDevice.Statisticscontent.Add(LblError4.Text & ";" & TxtBxError4.Text & ";" & TxtBxErrorHour4.Text)
        myDevice.Statisticscontent.Add(LblError5.Text & ";" & TxtBxError5.Text & ";" & TxtBxErrorHour5.Text)
        myDevice.Statisticscontent.Add(LblError6.Text & ";" & TxtBxError6.Text & ";" & TxtBxErrorHour6.Text)
        myDevice.Statisticscontent.Add(LblError7.Text & ";" & TxtBxError7.Text & ";" & TxtBxErrorHour7.Text)
        myDevice.Statisticscontent.Add(LblError8.Text & ";" & TxtBxError8.Text & ";" & TxtBxErrorHour8.Text)
        myDevice.Statisticscontent.Add(LblError9.Text & ";" & TxtBxError9.Text & ";" & TxtBxErrorHour9.Text)
        myDevice.Statisticscontent.Add(LblError10.Text & ";" & TxtBxError10.Text & ";" & TxtBxErrorHour10.Text)


        'Write history stream
        If Not IsNothing(myDevice.K9_Hist_Stream) Then
            ' Each history entry becomes one row,
            ' "History<i>;Input;uError;Diag;Std;ECode_L;ECode_s;uStep", with index i counting from
            ' 0.
            For i = 0 To myDevice.K9_Hist_Stream.Length - 1
                csv = "History" & i.ToString & ";"
                With myDevice.K9_Hist_Stream(i)
                    csv = csv & .Input.ToString & ";" & .uError.ToString & ";" & .Diag.ToString & ";" & _
                         .Std.ToString & ";" & .ECode_L.ToString & ";" & .ECode_s.ToString _
                         & ";" & .uStep.ToString
                End With
                myDevice.Statisticscontent.Add(csv)
            Next
        End If

    End Sub


    ''' <summary>
    ''' Appends one "label;edit" line per item to Statisticscontent, skipping a missing list,
    ''' missing items and items whose label text is empty. Statisticscontent must already exist,
    ''' which SetStatContent ensures before calling this.
    ''' </summary>
    Private Sub AddEditVisuItems(ByVal ListEditVisuItems As clsListEditVisuItems)

        Dim sLine As String = ""

        If IsNothing(ListEditVisuItems) Then Exit Sub

        For i As Integer = 0 To ListEditVisuItems.GetAnz - 1
            If Not IsNothing(ListEditVisuItems.EditVisuItems(i)) Then
                sLine = ListEditVisuItems.EditVisuItems(i).Label.Text
                If sLine <> "" Then
                    sLine = sLine & ";" & ListEditVisuItems.EditVisuItems(i).Edit.Text
                    myDevice.Statisticscontent.Add(sLine)
                End If
            End If
        Next

    End Sub


    Private Sub BtnSaveStat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSaveStat.Click
        ' The content is rebuilt before the dialog opens, so it matches the current display even
        ' if the user cancels.
        SetStatContent()

        Dim mysavedialog As New SaveFileDialog
        With mysavedialog
            .Title = Trans.Msg("SaveProtocol", "")
            .AddExtension = True
            .CheckPathExists = True
            .OverwritePrompt = True
            .RestoreDirectory = True
            .Filter = "Files (*.txt)|*.txt"
            .FileName = "Protocol"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim fs As System.IO.FileStream
                Dim sw As System.IO.StreamWriter = Nothing
                Try

                    ' Create a file to write to.
                    fs = New System.IO.FileStream(.FileName, IO.FileMode.Create)
                    sw = New IO.StreamWriter(fs)

                    ' Write the lines to the file.
                    For i As Integer = 0 To myDevice.Statisticscontent.Count - 1
                        sw.WriteLine(myDevice.Statisticscontent(i))
                    Next

                    ' Close the file
                    sw.Close()


                Catch ex As Exception
                    If sw IsNot Nothing Then sw.Close()
                    MessageBox.Show("Save Protocol-file failed")

                End Try
            End If
        End With


    End Sub

    ''' <summary>
    ''' Turns the timer off on its first tick, so each start of TimerServices gives a single tick.
    ''' </summary>
    Private Sub TimerServices_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerServices.Tick
        If TimerServices.Enabled Then
            TimerServices.Enabled = False
        End If

    End Sub


    Private Sub TbPgEreignisanzeige_Resize(ByVal sender As Object, ByVal e As System.EventArgs)

        ' The chart width follows the form width rather than the page width, at two thirds of it.
        ' For example, a form 900 wide gives a chart 600 wide.
        Chart_FlameHist.Width = CInt(Me.Width * 2 / 3)

    End Sub

    Private Sub BtnReadevent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' DataRW(RWEventStat) marks an event read in progress, so a second click is ignored until
        ' it clears. The flag and TimerK5 are set only when StartReadEvent reports a successful
        ' start.
        If DataRW(RWEventStat) = True Then Exit Sub
        If myDevice.StartReadEvent() = True Then
            DataRW(RWEventStat) = True
            TimerK5.Enabled = True
        End If

    End Sub

    Private Sub Chart1_MouseMove(sender As Object, e As MouseEventArgs)
        Dim cResult As System.Windows.Forms.DataVisualization.Charting.HitTestResult = Chart_FlameHist.HitTest(e.X, e.Y)
        ' Hand image when mouse points on datapoint
        If (cResult.ChartElementType = System.Windows.Forms.DataVisualization.Charting.ChartElementType.DataPoint) Then
            ' Shows a hand cursor while the pointer is over a data point and the default cursor
            ' everywhere else.
            Me.Cursor = Cursors.Hand
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub Chart1_MouseDown(sender As Object, e As MouseEventArgs)
        ' For a clicked data point, finds the first entry in K9_Event_Stream whose sEvent code
        ' belongs to the clicked series (1 to 7), then adds the point's index within the series.
        ' For example, if the first code-2 entry is at 4, point 2 of "Serie_Verriegelung" gives j
        ' = 6. If no entry has the code, the loop ends with j equal to the stream length before
        ' the point index is added.
        Dim cResult As System.Windows.Forms.DataVisualization.Charting.HitTestResult = Chart_FlameHist.HitTest(e.X, e.Y)
        Dim j As Integer

        Try
            If cResult.ChartElementType = System.Windows.Forms.DataVisualization.Charting.ChartElementType.DataPoint Then
                Select Case cResult.Series.Name
                    Case "Serie_Geraetefehler"
                        For j = 0 To myDevice.K9_Event_Stream.Length - 1
                            If myDevice.K9_Event_Stream(j).sEvent = 1 Then
                                Exit For
                            End If
                        Next
                        j += cResult.PointIndex
                    Case "Serie_Verriegelung"
                        For j = 0 To myDevice.K9_Event_Stream.Length - 1
                            If myDevice.K9_Event_Stream(j).sEvent = 2 Then
                                Exit For
                            End If
                        Next
                        j += cResult.PointIndex
                    Case "Serie_Blockade"
                        For j = 0 To myDevice.K9_Event_Stream.Length - 1
                            If myDevice.K9_Event_Stream(j).sEvent = 3 Then
                                Exit For
                            End If
                        Next
                        j += cResult.PointIndex
                    Case "Serie_Warnung"
                        For j = 0 To myDevice.K9_Event_Stream.Length - 1
                            If myDevice.K9_Event_Stream(j).sEvent = 4 Then
                                Exit For
                            End If
                        Next
                        j += cResult.PointIndex
                    Case "Serie_Betrieb"
                        For j = 0 To myDevice.K9_Event_Stream.Length - 1
                            If myDevice.K9_Event_Stream(j).sEvent = 5 Then
                                Exit For
                            End If
                        Next
                        j += cResult.PointIndex
                    Case "Serie_FlammeEin"
                        For j = 0 To myDevice.K9_Event_Stream.Length - 1
                            If myDevice.K9_Event_Stream(j).sEvent = 6 Then
                                Exit For
                            End If
                        Next
                        j += cResult.PointIndex
                    Case "Serie_FlammeAus"
                        For j = 0 To myDevice.K9_Event_Stream.Length - 1
                            If myDevice.K9_Event_Stream(j).sEvent = 7 Then
                                Exit For
                            End If
                        Next
                        j += cResult.PointIndex
                    Case Else
                        Console.WriteLine("[MSChart] Error 404. Serie nicht vorhanden")
                End Select
            End If
        Catch ex As Exception
            ' Errors from the hit test result or the event stream are caught here and shown with
            ' the exception message.
            MessageBox.Show("Kein Ereignis ausgewählt " & ex.Message)
        End Try


    End Sub

    '########################################################################################################################################
    '######################################TB-Seite Historie ende############################################################################
    '########################################################################################################################################



    '#########################################################################################################
    '#########################################################################################################
    '#######################################End general ######################################################
    '#########################################################################################################
    '#########################################################################################################


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnK1Logger.Click
        ' Opens the logger window with the K1 data, the device and this form. The button stays
        ' disabled so this handler cannot open a second window.
        frmK1Logger = New frmK1Logger(myDevice.K1Data, myDevice, Me)
        frmK1Logger.Show()
        btnK1Logger.Enabled = False
    End Sub

    ''' <summary>
    ''' InitializeComponent must run before any control is used. PanelOffset, the margin used by the
    ''' resize handlers below, is set only after it.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        get4366value = 0
        'set the default value for Panel-Offset see also Sub frmUVC_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PanelOffset = 15

    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Same guard as the event read: DataRW(RWOutputStat) blocks a second start, and TimerK5 is
        ' enabled only when StartReadOutputHistory succeeds.
        If DataRW(RWOutputStat) = True Then Exit Sub
        If myDevice.StartReadOutputHistory = True Then
            DataRW(RWOutputStat) = True
            TimerK5.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' This handler is wired to btnUpdate.Click and does the same steps as btnUpdate_Click above.
    ''' </summary>
    Private Sub btnUpdate_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click

        If DataRW(RWOutputStat) = True Then Exit Sub
        If myDevice.StartReadOutputHistory = True Then
            DataRW(RWOutputStat) = True
            TimerK5.Enabled = True
        End If
    End Sub

    Private Sub TbPgStat_FlaHist_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbPgStat_FlaHist.Resize
        ' The flame-history group fills the page except for two offsets and the button row. The
        ' button sits at the lower left. For example, height 400, offset 15 and button 23 give a
        ' group 347 high and the button at y = 362.
        grbxFlameHist.Height = TbPgStat_FlaHist.Height - 2 * PanelOffset - btnUpdate.Height
        btnUpdate.Location = New Point(PanelOffset, TbPgStat_FlaHist.Height - PanelOffset - btnUpdate.Height)

    End Sub

    ''' <summary>
    ''' Lays the user statistics page out in three rows (counters, max value and time count side by
    ''' side, errors) above a bottom row of two buttons and a progress bar. The layout runs only for
    ''' a nonzero PanelOffset.
    ''' </summary>
    Private Sub TbPgUserStat__Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbPgUserStat_.Resize
        Dim ItemHeight As UInt16

        If (PanelOffset <> 0) Then
            ' Three group rows share the height left after five offsets and the button row. For
            ' example, height 500, offset 15 and button 23 give (500 - 75 - 23) / 3 = 134. A page
            ' shorter than 5 * PanelOffset plus the button gives a height of 0.
            ItemHeight = Math.Max(0, (TbPgUserStat_.Height - (5 * PanelOffset) - BtnReadUserStat.Height) / 3)

            GrpBxUserCounter1.Height = ItemHeight
            GrpBxUserCounter1.Width = TbPgUserStat_.Width - 2 * PanelOffset
            GrpBxUserCounter1.Location = New Point(PanelOffset, PanelOffset)

            ' The second row is split at half the page width. With width 800 and offset 15, max
            ' value sits at x 15 and time count at x 430, each 355 wide.
            GrpBxUserTimeCnt.Location = New Point(((TbPgUserStat_.Width / 2) + (2 * PanelOffset)), (2 * PanelOffset) + ItemHeight)
            GrpBxUserTimeCnt.Height = ItemHeight
            GrpBxUserTimeCnt.Width = (TbPgUserStat_.Width / 2) - (3 * PanelOffset)

            GrpBxUserMaxValue.Location = New Point(PanelOffset, (2 * PanelOffset) + ItemHeight)
            GrpBxUserMaxValue.Height = ItemHeight
            GrpBxUserMaxValue.Width = ((TbPgUserStat_.Width / 2) - (3 * PanelOffset))

            GrpBxUserErrors1.Location = New Point(PanelOffset, (3 * PanelOffset) + (2 * ItemHeight))
            GrpBxUserErrors1.Height = ItemHeight
            GrpBxUserErrors1.Width = TbPgUserStat_.Width - 2 * PanelOffset

            BtnReadUserStat.Location = New Point(PanelOffset, TbPgUserStat_.Height - PanelOffset - BtnReadUserStat.Height)
            BtnResetUserStat.Location = New Point((2 * PanelOffset) + BtnReadUserStat.Width, TbPgUserStat_.Height - PanelOffset - BtnReadUserStat.Height)
            ProgressBarUserStat.Location = New Point((3 * PanelOffset) + BtnReadUserStat.Width + BtnResetUserStat.Width, TbPgUserStat_.Height - PanelOffset - BtnReadUserStat.Height)

            ' The progress bar takes what is left of the bottom row after four offsets and both
            ' buttons.
            ProgressBarUserStat.Width = TbPgUserStat_.Width - (4 * PanelOffset) - BtnReadUserStat.Width - BtnResetUserStat.Width
        End If

        ' Any exception from arranging the edit fields is swallowed, so resizing never raises an
        ' error. If one call throws, the calls after it are skipped for this resize.
        Try
            ArrangeEdits(myDevice.UserStatEdit, PanelUserErrors1, -13)
            ArrangeEdits(myDevice.UserTimeCntEdit, GrpBxUserTimeCnt, 0)
            ArrangeEdits(myDevice.UserMaxValueEdit, GrpBxUserMaxValue, 0)
            ArrangeEdits(myDevice.UserCounterEdit, GrpBxUserCounter1, 0)
        Catch ex As Exception
            'System.Exception; please ignore
        End Try

    End Sub

End Class
