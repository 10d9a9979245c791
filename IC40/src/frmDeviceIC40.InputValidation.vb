' Validates the parameter fields of this device form as they are edited and enables the write
' button only while all of them pass. checkValue runs on text or selection changes. It resets the
' sender's Tag to 0, then sets the Tag to 1 and colours the box red when the value is empty,
' cannot be converted or lies outside that field's range. It then calls checkTextBox, which reads
' the Tags and decides whether BtnParasWrite is enabled. The control Tags are the only state the
' two methods share. The two curve buttons fill the 8, 12 and 16 mA points by even steps between
' the 4 mA and 20 mA values, and every Text they assign runs checkValue again through TextChanged.
Partial Public Class frmDeviceIC40
    Inherits System.Windows.Forms.Form
    Implements TalriZo.iSetLanguage

    Private Sub checkValue(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBxIORO2Min.TextChanged, txtBxIORO2Max.TextChanged, txtBxIORO1Min.TextChanged, txtBxIORO1Max.TextChanged, txtBxLimitRelay.TextChanged, txtBxLimitFullCycle.TextChanged, txtBxLimitDirection.TextChanged, txtBxIOFilter.TextChanged, txtBxIOHysterese.TextChanged, cbBxIORO1SwitchingPoint.SelectedIndexChanged, cbBxIORO1SwitchingPoint.TextChanged, cbBxIORO2SwitchingPoint.SelectedIndexChanged, txtBx_t4.TextChanged, txtBx_t1.TextChanged, txtBx_t6.TextChanged, txtBx_t5.TextChanged, txtBx_t3.TextChanged, txtBx_t2.TextChanged, txtBxHigh.TextChanged, txtBxLow.TextChanged, txtBxMid.TextChanged, txtBxCurve2_4mA.TextChanged, txtBxCurve2_8mA.TextChanged, txtBxCurve2_12mA.TextChanged, txtBxCurve2_16mA.TextChanged, txtBxCurve2_20mA.TextChanged, txtBxCurve1_8mA.TextChanged, txtBxCurve1_12mA.TextChanged, txtBxCurve1_16mA.TextChanged, txtBxCurve1_20mA.TextChanged, txtBxCurve1_4mA.TextChanged, txtBxOpen.TextChanged, txtBxClose.TextChanged
        ' The flag is cleared first so that only a failure found in this pass leaves the box
        ' marked; every check below can only set it back to 1.
        sender.tag = 0
        ' Empty text skips every range check and goes straight to red with Tag 1.
        If sender.Text <> "" Then
            Try
                Select Case sender.Name
                    ' This branch covers all percentage fields; each one must lie in 0..100 after
                    ' the "%" unit is handled by remStringUnit.
                    Case txtBxCurve1_4mA.Name, txtBxCurve1_8mA.Name, txtBxCurve1_12mA.Name, txtBxCurve1_16mA.Name, txtBxCurve1_20mA.Name, txtBxCurve2_4mA.Name, txtBxCurve2_8mA.Name, txtBxCurve2_12mA.Name, txtBxCurve2_16mA.Name, txtBxCurve2_20mA.Name, txtBxMid.Name, txtBxLow.Name, txtBxIORO1Max.Name, txtBxIORO1Min.Name, txtBxIORO2Max.Name, txtBxIORO2Min.Name
                        ' The ordering check below applies only to the four relay limit boxes,
                        ' even though they share this Case with the curve and Mid/Low fields.
                        If String.Compare(sender.name.ToString, txtBxIORO1Max.Name) = 0 Or String.Compare(sender.name.ToString, txtBxIORO1Min.Name) = 0 Or String.Compare(sender.name.ToString, txtBxIORO2Max.Name) = 0 Or String.Compare(sender.name.ToString, txtBxIORO2Min.Name) = 0 Then
                            ' The Max/Min pair is compared only when the relay 1 switching point
                            ' has index 5. With any other index, each box gets just the 0..100
                            ' range check.
                            If cbBxIORO1SwitchingPoint.SelectedIndex = 5 And (sender Is txtBxIORO1Max Or sender Is txtBxIORO1Min) Then
                                Dim ro1Max As String = remStringUnit(txtBxIORO1Max.Text, "%")
                                Dim ro1Min As String = remStringUnit(txtBxIORO1Min.Text, "%")
                                ' If the partner box is still empty, only the sender is flagged.
                                ' The partner keeps whatever Tag it had.
                                If ro1Max = "" Or ro1Min = "" Then
                                    sender.tag = 1
                                Else
                                    ' Equal values also fail. For example, Max 50% and Min 50%
                                    ' flag the sender.
                                    If CDbl(ro1Max) <= CDbl(ro1Min) Then
                                        sender.tag = 1
                                    Else
                                        ' Once the pair is ordered, both tags are cleared unless a value lies outside 0..100 %, so the
                                        ' partner box flagged earlier no longer blocks writing.
                                        txtBxIORO1Max.Tag = IIf(CDbl(ro1Max) < 0 Or CDbl(ro1Max) > 100, 1, 0)
                                        txtBxIORO1Min.Tag = IIf(CDbl(ro1Min) < 0 Or CDbl(ro1Min) > 100, 1, 0)
                                    End If
                                End If
                            End If
                            ' Same pair check for relay 2, driven by its own combo box index.
                            If cbBxIORO2SwitchingPoint.SelectedIndex = 5 And (sender Is txtBxIORO2Max Or sender Is txtBxIORO2Min) Then
                                Dim ro2Max As String = remStringUnit(txtBxIORO2Max.Text, "%")
                                Dim ro2Min As String = remStringUnit(txtBxIORO2Min.Text, "%")
                                If ro2Max = "" Or ro2Min = "" Then
                                    sender.tag = 1
                                Else
                                    If CDbl(ro2Max) <= CDbl(ro2Min) Then
                                        sender.tag = 1
                                    Else
                                        txtBxIORO2Max.Tag = IIf(CDbl(ro2Max) < 0 Or CDbl(ro2Max) > 100, 1, 0)
                                        txtBxIORO2Min.Tag = IIf(CDbl(ro2Min) < 0 Or CDbl(ro2Min) > 100, 1, 0)
                                    End If
                                End If
                            End If
                        End If
                        ' This runs after the pair check, so it can re-flag the sender even when
                        ' the ordering test just cleared its Tag. Text that cannot be converted
                        ' throws and ends in the Catch.
                        If remStringUnit(sender.Text, "%") < 0 Or remStringUnit(sender.Text, "%") > 100 Then
                            sender.BackColor = Color.Red
                            sender.tag = 1
                        Else
                            sender.BackColor = Color.White
                        End If
                        ' This is called for every field in this branch, including the relay
                        ' limits, once the Tag and colour are already set.
                        ckBxShowCurve_CheckedChanged(sender, e)
                    Case txtBxHigh.Name
                        ' Unlike Mid and Low, which accept 0..100, High must lie in 10..100%.
                        If remStringUnit(sender.Text, "%") < 10 Or remStringUnit(sender.Text, "%") > 100 Then
                            sender.BackColor = Color.Red
                            sender.tag = 1
                        Else
                            sender.BackColor = Color.White
                        End If
                    Case txtBxLimitDirection.Name, txtBxLimitFullCycle.Name, txtBxLimitRelay.Name
                        If sender.Text <> "" Then
                            ' The values are whole numbers up to 5,000,000. Negative text makes
                            ' CULng throw, which reaches the Catch and flags the box.
                            If CULng(sender.Text) > 5000000 Then
                                sender.BackColor = Color.Red
                                sender.tag = 1
                            Else
                                sender.BackColor = Color.White
                            End If
                        End If
                    Case txtBxIOFilter.Name
                        If sender.Text <> "" Then
                            ' Filter time in seconds, accepted from 0.1 to 1 inclusive.
                            If remStringUnit(sender.Text, "s") < 0.1 Or remStringUnit(sender.Text, "s") > 1 Then
                                sender.BackColor = Color.Red
                                sender.tag = 1
                            Else
                                sender.BackColor = Color.White
                            End If
                        End If
                    Case txtBxIOHysterese.Name
                        If sender.Text <> "" Then
                            ' Hysteresis in mA, accepted from 0.02 to 0.2 inclusive.
                            If remStringUnit(sender.Text, "mA") < 0.02 Or remStringUnit(sender.Text, "mA") > 0.2 Then
                                sender.BackColor = Color.Red
                                sender.tag = 1
                            Else
                                sender.BackColor = Color.White
                            End If
                        End If
                    ' Both combo boxes are checked whatever the sender is. checkTextBox does not
                    ' read their Tags, so here the flag only changes the colour.
                    Case cbBxIORO1SwitchingPoint.Name, cbBxIORO2SwitchingPoint.Name
                        If cbBxIORO1SwitchingPoint.SelectedIndex < 0 Then
                            sender.BackColor = Color.Red
                            sender.tag = 1
                        Else
                            cbBxIORO1SwitchingPoint.BackColor = Color.White
                        End If
                        If cbBxIORO2SwitchingPoint.SelectedIndex < 0 Then
                            sender.BackColor = Color.Red
                            sender.tag = 1
                        Else
                            cbBxIORO2SwitchingPoint.BackColor = Color.White
                        End If
                    Case Else
                        ' Catches the t1..t6, Open and Close fields, which take a time in seconds
                        ' from 0 to 25.5.
                        If remStringUnit(sender.Text, "s") < 0 Or remStringUnit(sender.Text, "s") > 25.5 Then
                            sender.BackColor = Color.Red
                            sender.tag = 1
                        Else
                            sender.BackColor = Color.White
                        End If
                End Select
            Catch ex As Exception
                ' Any conversion error in the checks above marks the sender as invalid rather than
                ' letting the exception leave the event handler.
                sender.BackColor = Color.Red
                sender.tag = 1
            End Try
        Else
            sender.BackColor = Color.Red
            sender.tag = 1
        End If
        ' Runs after every change so the write button always reflects the Tags as they stand now.
        checkTextBox(sender, e)
    End Sub

    ''' <summary>
    ''' Enables writing (with the device online) only when every listed field has Tag 0. A Tag still Nothing compares equal
    ''' to 0 here, so a field that was never validated counts as valid.
    ''' </summary>
    Private Sub checkTextBox(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The non-short-circuit And evaluates every Tag. One field with Tag 1 is enough to disable
        ' writing.
        If txtBx_t1.Tag = 0 And txtBx_t2.Tag = 0 And txtBx_t3.Tag = 0 And txtBx_t4.Tag = 0 _
            And txtBx_t5.Tag = 0 And txtBx_t6.Tag = 0 _
            And txtBxCurve1_4mA.Tag = 0 And txtBxCurve1_8mA.Tag = 0 And txtBxCurve1_12mA.Tag = 0 And txtBxCurve1_16mA.Tag = 0 And txtBxCurve1_20mA.Tag = 0 _
            And txtBxCurve2_4mA.Tag = 0 And txtBxCurve2_8mA.Tag = 0 And txtBxCurve2_12mA.Tag = 0 And txtBxCurve2_16mA.Tag = 0 And txtBxCurve2_20mA.Tag = 0 _
            And txtBxHigh.Tag = 0 _
            And txtBxMid.Tag = 0 _
            And txtBxLow.Tag = 0 _
            And txtBxIORO1Max.Tag = 0 _
            And txtBxIORO1Min.Tag = 0 _
            And txtBxIORO2Max.Tag = 0 _
            And txtBxIORO2Min.Tag = 0 _
            And txtBxLimitDirection.Tag = 0 _
            And txtBxLimitFullCycle.Tag = 0 _
            And txtBxLimitRelay.Tag = 0 _
            And txtBxOpen.Tag = 0 _
            And txtBxClose.Tag = 0 _
            And txtBxIOFilter.Tag = 0 _
            And txtBxIOHysterese.Tag = 0 Then
            ' AndAlso keeps Identification from being read when no device is set, so a valid form
            ' without a device still leaves the button disabled.
            BtnParasWrite.Enabled = Not IsNothing(myDevice) AndAlso myDevice.Identification.BeOnline
        Else
            BtnParasWrite.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Spreads curve 1 evenly between its 4 mA and 20 mA values. For example, 0% and 100% give a
    ''' step of 25 and points 25%, 50% and 75%.
    ''' </summary>
    Private Sub btnCurve1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCurve1.Click
        Try
            Dim minValue As Double = remStringUnit(txtBxCurve1_4mA.Text, "%")
            Dim maxValue As Double = remStringUnit(txtBxCurve1_20mA.Text, "%")
            Dim differente As Double
            ' Falling curve. For example, 100% at 4 mA and 20% at 20 mA give a step of 20 and
            ' points 80%, 60% and 40%.
            If minValue > maxValue Then
                ' The step is rounded to two decimals, so the points can miss exact quarters. For
                ' example, 0% and 10.01% give a step of 2.5, and the 16 mA point becomes 7.51%.
                differente = Math.Round((minValue - maxValue) / 4, 2)
                ' Each assignment fires TextChanged, so checkValue validates every box as it is
                ' rewritten.
                txtBxCurve1_4mA.Text = minValue.ToString + "%"
                txtBxCurve1_8mA.Text = (minValue - differente).ToString + "%"
                txtBxCurve1_12mA.Text = (minValue - 2 * differente).ToString + "%"
                txtBxCurve1_16mA.Text = (minValue - 3 * differente).ToString + "%"
                txtBxCurve1_20mA.Text = maxValue.ToString + "%"
            Else
                If minValue < maxValue Then
                    ' Rising curve. The points are counted back from the 20 mA value, so any
                    ' rounding error falls on the 4 mA side.
                    differente = Math.Round((maxValue - minValue) / 4, 2)
                    txtBxCurve1_20mA.Text = maxValue.ToString + "%"
                    txtBxCurve1_4mA.Text = minValue.ToString + "%"
                    txtBxCurve1_8mA.Text = (maxValue - 3 * differente).ToString + "%"
                    txtBxCurve1_12mA.Text = (maxValue - 2 * differente).ToString + "%"
                    txtBxCurve1_16mA.Text = (maxValue - differente).ToString + "%"
                Else
                    ' With equal ends, all five points copy the 4 mA text.
                    txtBxCurve1_4mA.Text = minValue.ToString + "%"
                    txtBxCurve1_8mA.Text = txtBxCurve1_4mA.Text
                    txtBxCurve1_12mA.Text = txtBxCurve1_4mA.Text
                    txtBxCurve1_16mA.Text = txtBxCurve1_4mA.Text
                    txtBxCurve1_20mA.Text = txtBxCurve1_4mA.Text
                End If
            End If
            ckBxShowCurve_CheckedChanged(sender, e)
        Catch ex As Exception
            ' If an end value cannot be converted, the exception text is shown and no box is
            ' changed.
            MessageBox.Show(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Same interpolation for curve 2. Here a conversion failure is swallowed without a message,
    ''' and ckBxShowCurve_CheckedChanged is not called afterwards.
    ''' </summary>
    Private Sub btnCurve2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCurve2.Click
        Try
            Dim minValue As Double = remStringUnit(txtBxCurve2_4mA.Text, "%")
            Dim maxValue As Double = remStringUnit(txtBxCurve2_20mA.Text, "%")
            Dim differente As Double
            If minValue > maxValue Then
                differente = Math.Round((minValue - maxValue) / 4, 2)
                txtBxCurve2_4mA.Text = minValue.ToString + "%"
                txtBxCurve2_8mA.Text = (minValue - differente).ToString + "%"
                txtBxCurve2_12mA.Text = (minValue - 2 * differente).ToString + "%"
                txtBxCurve2_16mA.Text = (minValue - 3 * differente).ToString + "%"
                txtBxCurve2_20mA.Text = maxValue.ToString + "%"
            Else
                If minValue < maxValue Then
                    differente = Math.Round((maxValue - minValue) / 4, 2)
                    txtBxCurve2_20mA.Text = maxValue.ToString + "%"
                    txtBxCurve2_4mA.Text = minValue.ToString + "%"
                    txtBxCurve2_8mA.Text = (maxValue - 3 * differente).ToString + "%"
                    txtBxCurve2_12mA.Text = (maxValue - 2 * differente).ToString + "%"
                    txtBxCurve2_16mA.Text = (maxValue - differente).ToString + "%"
                Else
                    txtBxCurve2_4mA.Text = minValue.ToString + "%"
                    txtBxCurve2_8mA.Text = txtBxCurve2_4mA.Text
                    txtBxCurve2_12mA.Text = txtBxCurve2_4mA.Text
                    txtBxCurve2_16mA.Text = txtBxCurve2_4mA.Text
                    txtBxCurve2_20mA.Text = txtBxCurve2_4mA.Text
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

End Class
