' Lays out the device form's tab pages whenever they are resized, and handles resetting the device
' statistics. Each resize handler works out sizes and positions from the current size of its page.
' Spacing comes from fixed pixel margins or from the PanelOffset and StreamMaxValue fields. The
' statistics handler sizes its group boxes first and then passes the edit collections of myDevice
' to ArrangeEdits, which places their controls inside those boxes. The reset button asks for
' confirmation and a password, starts the reset on myDevice and sets DataRW(2) so that no second
' reset is started while that flag is set.
Imports System
Imports Microsoft
Imports System.Windows
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing
Imports System.Drawing.Drawing2D

Imports TalriZo






Partial Public Class frmDeviceUVC
    Inherits Form
    Implements iSetLanguage

#Region "Form"

    ''' <summary>
    ''' Members are numbered from 0 in declaration order, so Paras is 0 and OutputStat is 12;
    ''' inserting a member renumbers every member after it.
    ''' </summary>
    Public Enum DataRead As UInteger
        Paras
        HWParas
        UserStat
        Kromstat
        History
        StreamRalravioCounter
        StreamCustomCounter
        StreamCostumMaxValue
        StreamUserTimeCnt
        StreamRalravioMaxValue
        StreamTimeCnt
        EventStat
        OutputStat
    End Enum



    ''' <summary>
    ''' The hysteresis drawing is redone on every repaint of the form.
    ''' </summary>
    Private Sub frmDeviceUVC_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Me.Paint
        drawHysteres()
    End Sub


#End Region

#Region "Statistics"

#Region "FormResize"

    Private Sub TbPgStat_ges_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbPgStat_ges.Resize
        '###############################
        'Format usercontrol on resize
        '###############################

        Dim GrpBxHeight As UShort

        ' A PanelOffset of zero counts as False, so the boxes and buttons keep their old places
        ' and only the edits below are rearranged.
        If PanelOffset Then
            ' Three equal rows share the height left after five offsets and the button row.
            ' Example: tab 400, offset 5, button 23 gives (400-25-23)/3 = 117.33, rounded to 117.
            ' A tab shorter than that makes the value negative, and the height is then held at
            ' zero.
            GrpBxHeight = CUShort(Math.Max(0.0R, (TbPgStat_ges.Height - 5 * PanelOffset - BtnReadStat.Height) / 3.0R))
            GrpBxCounter1.Height = GrpBxHeight
            GrpBxCounter1.Width = TbPgStat_ges.Width - 2 * PanelOffset
            GrpBxCounter1.Location = New Point(PanelOffset, PanelOffset)

            ' The second row is split into halves: with a tab width of 600 and an offset of 5,
            ' GrpBxMaxValue sits at x 5 and GrpBxTimeCnt at x 310, both 285 wide, so the row ends
            ' 5 pixels short of the right edge.
            GrpBxTimeCnt.Location = New Point(TbPgStat_ges.Width / 2.0R + 2 * PanelOffset, 2 * PanelOffset + GrpBxHeight)
            GrpBxTimeCnt.Height = GrpBxHeight
            GrpBxTimeCnt.Width = CInt(TbPgStat_ges.Width / 2.0R - 3 * PanelOffset)

            GrpBxMaxValue.Location = New Point(PanelOffset, 2 * PanelOffset + GrpBxHeight)
            GrpBxMaxValue.Height = GrpBxHeight
            GrpBxMaxValue.Width = CInt(TbPgStat_ges.Width / 2.0R - 3 * PanelOffset)

            GrpBxErrors1.Location = New Point(PanelOffset, 3 * PanelOffset + 2 * GrpBxHeight)
            GrpBxErrors1.Height = GrpBxHeight
            GrpBxErrors1.Width = TbPgStat_ges.Width - 2 * PanelOffset

            'Buttons
            BtnReadStat.Location = New Point(PanelOffset, TbPgStat_ges.Height - PanelOffset - BtnReadUserStat.Height)
            BtnSaveStat.Location = New Point(2 * PanelOffset + BtnReadStat.Width, TbPgStat_ges.Height - PanelOffset - BtnReadStat.Height)
            btnResetStat.Location = New Point(2 * PanelOffset + BtnReadStat.Width, TbPgStat_ges.Height - PanelOffset - BtnReadStat.Height)
            ' The progress bar fills what is left of the bottom row; with a tab width of 600, an
            ' offset of 5 and two 75-pixel buttons it is 600 - 20 - 150 = 430 wide.
            ProgressBarStat.Location = New Point(PanelOffset + BtnReadStat.Width + BtnSaveStat.Width, TbPgStat_ges.Height - PanelOffset - BtnReadStat.Height)
            ProgressBarStat.Width = TbPgStat_ges.Width - 4 * PanelOffset - BtnReadStat.Width - BtnSaveStat.Width
        End If

        ' ArrangeEdits runs after the boxes have their new sizes; any exception it raises is
        ' caught and dropped, so the resize still completes.
        Try

            '########################################
            'Arrange all TextBoxLabels and ComboBoxes
            '########################################

            Call ArrangeEdits(myDevice.RalravioStatEdit, PanelErrors1, -13)

            Call ArrangeEdits(myDevice.TimeCntEdit, GrpBxTimeCnt)
            Call ArrangeEdits(myDevice.MaxValueEdit, GrpBxMaxValue)

            Call ArrangeEdits(myDevice.RalravioCounterEdit, GrpBxCounter1)


        Catch ex As Exception

        End Try


    End Sub

#End Region

    Private Sub btnResetStat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnResetStat.Click

        Dim Caption As String
        Dim PwdDlg As frmPasswordDlg
        Dim Message As String
        Dim Result As DialogResult

        ' DataRW(2) is set once a reset has been started, and while it stays True a click does
        ' nothing; this method never clears it.
        If Not DataRW(2) Then
            Message = modUVC.msg("stat")
            Caption = modUVC.msg("reStat")
            Result = MessageBox.Show(Message, Caption, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If Result = DialogResult.No Then
                Exit Sub
            End If

            PwdDlg = New frmPasswordDlg()
            PwdDlg.ShowDialog()
            ' Only a positive Match starts the reset; CUShort raises an exception when the
            ' password text is not a whole number from 0 to 65535.
            If PwdDlg.Match > 0 Then
                myDevice.DevicePin = CUShort(PwdDlg.Password)
                myDevice.StartResetStat()
                DataRW(2) = True
                TimerK5.Enabled = True
            End If
            ' The dialog is disposed whether or not the password matched; when No is chosen the
            ' method leaves before the dialog is created.
            PwdDlg.Dispose()
        End If

    End Sub


#End Region

#Region "History"
#Region "FormResize"

    Private Sub TbPgStat_Hist_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbPgStat_Hist.Resize

        ' Both buttons sit 30 pixels above the bottom of the page; the read button is placed
        ' StreamMaxValue pixels from the left, and the reset button 20 pixels plus the read
        ' button's width from the left.
        BtnReadHistorie.Location = New Point(StreamMaxValue, TbPgStat_Hist.Height - 30)
        BtnResetHistorie.Location = New Point(20 + BtnReadHistorie.Width, TbPgStat_Hist.Height - 30)

    End Sub

#End Region
#End Region

#Region "Parameters"
#Region "FormResize"

    Private Sub TCParameter_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TCParameter.Resize

    End Sub

    Private Sub TbPgParameters_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbPgParameters.Resize

        ' The parameter tabs take the height that is left above the file and tool boxes: a page
        ' 500 high with GrpBxParasDev 100 high gives 385, the boxes then start at y 390 and end at
        ' 490.
        TCParameter.Height = TbPgParameters.Height - GrpBxParasDev.Height - 15

        GrpBxParasDev.Location = New Point(5, TCParameter.Height + 5)
        ' Each following box starts StreamMaxValue pixels to the right of the previous one, so the
        ' row's length depends on the box widths, not on the page width.
        GrpBxParaTool.Location = New Point(GrpBxParasDev.Location.X + GrpBxParasDev.Width + StreamMaxValue, TCParameter.Height + 5)
        GrpBxParasFile.Location = New Point(GrpBxParaTool.Location.X + GrpBxParaTool.Width + StreamMaxValue, TCParameter.Height + 5)

    End Sub

#End Region
#End Region

#Region "ProcessValues"
#Region "FormResize"

    Private Sub ProcessValues_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProcessValues.Resize

        ' The logger button's right edge stays one button width in from the page edge, and its top
        ' is as far down as the button is tall.
        btnK1Logger.Location = New Point(ProcessValues.Width - btnK1Logger.Width * 2, btnK1Logger.Height)

        ' The group box keeps a tenth of the page width as margin on each side: a width of 1000
        ' gives offset 100 and width 800; CUShort rounds half to even, so 1005 also gives 100.
        grpbxFlameIntenseOffset = CUShort(ProcessValues.Width / 10.0R)
        grpbxFlameIntense.Width = ProcessValues.Width - 2 * grpbxFlameIntenseOffset
        grpbxFlameIntense.Height = 200

        newPgbFlameIntenseOffset = CUShort(grpbxFlameIntense.Width / 10.0R)
        newPgbFlameIntenseWidth = grpbxFlameIntense.Width - 2 * newPgbFlameIntenseOffset
        ' The height was fixed at 200 just above, so this offset is always 40 and the bar sits at
        ' y 60 inside the box.
        newPgbFlameIntenseHoffset = CUShort(grpbxFlameIntense.Height * 1 / 5.0R)

        grpbxFlameIntense.Location = New Point(grpbxFlameIntenseOffset, pnlK1Info.Location.Y + pnlK1Info.Height + 20)
        pgbFlameIntense.Width = newPgbFlameIntenseWidth
        pgbFlameIntense.Location = New Point(newPgbFlameIntenseOffset, newPgbFlameIntenseHoffset + 20)

        ' The scale labels sit at tenths of the bar width, each shifted left by StreamMaxValue, at
        ' y 140; with a bar offset of 80 and width 640, lbl50 lands at x 400 minus StreamMaxValue.
        lbl0.Location = New Point(newPgbFlameIntenseOffset - StreamMaxValue, newPgbFlameIntenseHoffset + 100)
        lbl10.Location = New Point(newPgbFlameIntenseOffset - StreamMaxValue + newPgbFlameIntenseWidth / 10.0R, newPgbFlameIntenseHoffset + 100)
        lbl20.Location = New Point(newPgbFlameIntenseOffset - StreamMaxValue + newPgbFlameIntenseWidth / 5.0R, newPgbFlameIntenseHoffset + 100)
        lbl30.Location = New Point(newPgbFlameIntenseOffset - StreamMaxValue + newPgbFlameIntenseWidth * 3 / 10.0R, newPgbFlameIntenseHoffset + 100)
        lbl40.Location = New Point(newPgbFlameIntenseOffset - StreamMaxValue + newPgbFlameIntenseWidth * 4 / 10.0R, newPgbFlameIntenseHoffset + 100)
        lbl50.Location = New Point(newPgbFlameIntenseOffset - StreamMaxValue + newPgbFlameIntenseWidth / 2.0R, newPgbFlameIntenseHoffset + 100)
        lbl60.Location = New Point(newPgbFlameIntenseOffset - StreamMaxValue + newPgbFlameIntenseWidth * 6 / 10.0R, newPgbFlameIntenseHoffset + 100)
        lbl70.Location = New Point(newPgbFlameIntenseOffset - StreamMaxValue + newPgbFlameIntenseWidth * 7 / 10.0R, newPgbFlameIntenseHoffset + 100)
        lbl80.Location = New Point(newPgbFlameIntenseOffset - StreamMaxValue + newPgbFlameIntenseWidth * 8 / 10.0R, newPgbFlameIntenseHoffset + 100)
        lbl90.Location = New Point(newPgbFlameIntenseOffset - StreamMaxValue + newPgbFlameIntenseWidth * 9 / 10.0R, newPgbFlameIntenseHoffset + 100)
        lbl100.Location = New Point(newPgbFlameIntenseOffset - StreamMaxValue + newPgbFlameIntenseWidth, newPgbFlameIntenseHoffset + 100)

        ' posHysterese runs last, after the bar has its new width and location.
        posHysterese()
    End Sub

#End Region

#End Region


End Class
