' Keeps the voltage, current and delta-R setpoint controls in step with the shared pspCtrl object
' and passes changes on to frmMain. Each spinner (udVolt, udCurr) is paired with a trackbar whose
' integer tick count is the value times 10 to the power of the matching digit count. Edits from
' either control are clamped to the frmMain.SWLimit soft limits when those limits are enabled. A
' control turns yellow while its edit is pending and goes back to the window color once the value
' is written into pspCtrl. Timer_Tick never reads the controls: it compares pspCtrl and seCtrl
' with this form's cached copies, calls the matching frmMain setter only for values that changed,
' and locks the setpoint groups while a sequence runs.
Partial Public Class frmControl
    Inherits System.Windows.Forms.Form

    'Stop Setting


    Private Sub udVolt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udVolt.ValueChanged
        Try
            ' Only user edits are applied, meaning the spinner has focus and its value differs
            ' from pspCtrl. Changes made in code, such as a trackbar copying its value in, fall to
            ' the Else branch and only mark the spinner yellow until btnSetVolt commits it.
            If Not pspCtrl.dblVolt = Convert.ToDouble(udVolt.Value) And udVolt.Focused Then
                If frmMain.SWLimit.blnSoftVoltLim = True Then
                    ' Soft-limit clamp. Values above the maximum become the maximum. The minimum
                    ' is enforced only while it lies below the instrument's full-scale voltage, so
                    ' a minimum at or above full scale is ignored.
                    If frmMain.SWLimit.dblSoftVoltMAX < Convert.ToDouble(udVolt.Value) Then
                        pspCtrl.dblVolt = frmMain.SWLimit.dblSoftVoltMAX
                    ElseIf frmMain.SWLimit.dblSoftVoltmin < pspCtrl.dblVolt_MAX AndAlso Convert.ToDouble(udVolt.Value) < frmMain.SWLimit.dblSoftVoltmin Then
                        pspCtrl.dblVolt = frmMain.SWLimit.dblSoftVoltmin
                    Else
                        pspCtrl.dblVolt = Convert.ToDouble(udVolt.Value)
                    End If
                Else
                    pspCtrl.dblVolt = Convert.ToDouble(udVolt.Value)
                End If
                ' A setpoint at or above udVoltMax is not applied to the controls. Instead the
                ' spinner reverts to hdnVoltVal, the last value accepted here.
                If Not pspCtrl.dblVolt >= udVoltMax Then
                    ' Setting Value re-enters this handler. There the values now match, so the
                    ' nested call colors the spinner yellow, and the next lines must run after it
                    ' to restore the window color.
                    udVolt.Value = pspCtrl.dblVolt
                    ' Trackbar ticks are the value scaled by the digit count. For example, 12.34 V
                    ' with intVolt_Digit = 2 gives 1234 ticks.
                    tbVolt.Value = pspCtrl.dblVolt * (10 ^ pspCtrl.intVolt_Digit)
                    udVolt.BackColor = SystemColors.Window
                    hdnVoltVal = CDec(pspCtrl.dblVolt)
                Else
                    udVolt.Value = hdnVoltVal
                End If
            Else
                udVolt.BackColor = Color.Yellow
            End If
        Catch ex As Exception
            ' Any failure, for example a value outside the spinner's or trackbar's range, restores
            ' the spinner to the setpoint already held in pspCtrl.
            udVolt.Value = pspCtrl.dblVolt
            udVolt.BackColor = SystemColors.Window
        End Try
    End Sub

    Private Sub txtVoltSmall_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtVoltSmall.KeyDown
        Try
            ' Enter commits the step size, and any other key marks the field as pending.
            If e.KeyData = Keys.Return Then
                If txtVoltSmall.Text = "" Then
                    ' An empty field defaults to one least-significant digit. For example,
                    ' intVolt_Digit = 2 gives 0.01.
                    txtVoltSmall.Text = CDec(10 ^ (-1 * pspCtrl.intVolt_Digit)).ToString
                End If
                ' Re-formats to exactly intVolt_Digit decimals. This raises TextChanged, which
                ' turns the field yellow, so the window color is restored only at the end of this
                ' branch.
                txtVoltSmall.Text = CDbl(txtVoltSmall.Text).ToString("F" & pspCtrl.intVolt_Digit.ToString)
                ' The step is converted to trackbar ticks. For example, a step of 0.05 with 2
                ' digits gives SmallChange = 5 ticks, and LargeChange is set to the same number.
                tbVolt.SmallChange = 10 ^ pspCtrl.intVolt_Digit * CDbl(txtVoltSmall.Text)
                tbVolt.LargeChange = tbVolt.SmallChange
                udVolt.Increment = CDbl(txtVoltSmall.Text)
                ' The step is also stored on frmMain so other code can read the chosen increment.
                frmMain.dblVoltStep = udVolt.Increment
                txtVoltSmall.BackColor = SystemColors.Window
            Else
                txtVoltSmall.BackColor = Color.Yellow
            End If
        Catch ex As Exception
            ' Non-numeric text makes CDbl throw. The field is then reset to the one-digit default,
            ' but the trackbar and spinner steps keep their previous values.
            txtVoltSmall.Text = CDec(10 ^ (-1 * pspCtrl.intVolt_Digit)).ToString
            txtVoltSmall.Text = CDbl(txtVoltSmall.Text).ToString("F" & pspCtrl.intVolt_Digit.ToString)
            txtVoltSmall.BackColor = SystemColors.Window
        End Try
    End Sub

    Private Sub txtVoltSmall_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVoltSmall.TextChanged
        ' Any typing marks the step size as not yet committed. Pressing Enter in the KeyDown
        ' handler clears the mark.
        txtVoltSmall.BackColor = Color.Yellow
    End Sub

    Private Sub tbVolt_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tbVolt.MouseUp
        ' Runs on mouse release. Scroll and KeyUp below repeat the same clamp-and-copy steps, so
        ' each way of moving the trackbar ends the same way.
        Try
            If frmMain.SWLimit.blnSoftVoltLim = True Then
                ' The limit test reads udVolt.Value, which is the spinner value before this
                ' trackbar movement is copied into it.
                If frmMain.SWLimit.dblSoftVoltMAX < Convert.ToDouble(udVolt.Value) Then
                    tbVolt.Value = frmMain.SWLimit.dblSoftVoltMAX * (10 ^ pspCtrl.intVolt_Digit)
                ElseIf frmMain.SWLimit.dblSoftVoltmin < pspCtrl.dblVolt_MAX AndAlso Convert.ToDouble(udVolt.Value) < frmMain.SWLimit.dblSoftVoltmin Then
                    tbVolt.Value = frmMain.SWLimit.dblSoftVoltmin * (10 ^ pspCtrl.intVolt_Digit)
                End If
            End If
            ' Converts ticks back to volts. For example, 1234 ticks with 2 digits gives 12.34. The
            ' spinner is not focused here, so its ValueChanged only marks it yellow.
            udVolt.Value = tbVolt.Value / (10 ^ pspCtrl.intVolt_Digit)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tbVolt_Scroll(sender As Object, e As System.EventArgs) Handles tbVolt.Scroll
        Try
            If frmMain.SWLimit.blnSoftVoltLim = True Then
                If frmMain.SWLimit.dblSoftVoltMAX < Convert.ToDouble(udVolt.Value) Then
                    tbVolt.Value = frmMain.SWLimit.dblSoftVoltMAX * (10 ^ pspCtrl.intVolt_Digit)
                ElseIf frmMain.SWLimit.dblSoftVoltmin < pspCtrl.dblVolt_MAX AndAlso Convert.ToDouble(udVolt.Value) < frmMain.SWLimit.dblSoftVoltmin Then
                    tbVolt.Value = frmMain.SWLimit.dblSoftVoltmin * (10 ^ pspCtrl.intVolt_Digit)
                End If
            End If
            udVolt.Value = tbVolt.Value / (10 ^ pspCtrl.intVolt_Digit)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tbVolt_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbVolt.KeyUp
        Try
            If frmMain.SWLimit.blnSoftVoltLim = True Then
                If frmMain.SWLimit.dblSoftVoltMAX < Convert.ToDouble(udVolt.Value) Then
                    tbVolt.Value = frmMain.SWLimit.dblSoftVoltMAX * (10 ^ pspCtrl.intVolt_Digit)
                ElseIf frmMain.SWLimit.dblSoftVoltmin < pspCtrl.dblVolt_MAX AndAlso Convert.ToDouble(udVolt.Value) < frmMain.SWLimit.dblSoftVoltmin Then
                    tbVolt.Value = frmMain.SWLimit.dblSoftVoltmin * (10 ^ pspCtrl.intVolt_Digit)
                End If
            End If
            udVolt.Value = tbVolt.Value / (10 ^ pspCtrl.intVolt_Digit)
        Catch ex As Exception

        End Try
    End Sub


    Private Sub txtCurrSmall_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCurrSmall.KeyDown
        Try
            ' Same commit logic as txtVoltSmall_KeyDown, applied to the current step and
            ' frmMain.dblCurrStep.
            If e.KeyData = Keys.Return Then
                If txtCurrSmall.Text = "" Then
                    txtCurrSmall.Text = CDec(10 ^ (-1 * pspCtrl.intCurr_Digit)).ToString
                End If
                txtCurrSmall.Text = CDbl(txtCurrSmall.Text).ToString("F" & pspCtrl.intCurr_Digit.ToString)
                tbCurr.SmallChange = 10 ^ pspCtrl.intCurr_Digit * CDbl(txtCurrSmall.Text)
                tbCurr.LargeChange = tbCurr.SmallChange
                udCurr.Increment = CDbl(txtCurrSmall.Text)
                frmMain.dblCurrStep = udCurr.Increment
                txtCurrSmall.BackColor = SystemColors.Window
            Else
                txtCurrSmall.BackColor = Color.Yellow
            End If
        Catch ex As Exception
            txtCurrSmall.Text = CDec(10 ^ (-1 * pspCtrl.intCurr_Digit)).ToString
            txtCurrSmall.Text = CDbl(txtCurrSmall.Text).ToString("F" & pspCtrl.intCurr_Digit.ToString)
            txtCurrSmall.BackColor = SystemColors.Window
        End Try
    End Sub

    Private Sub txtCurrSmall_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCurrSmall.TextChanged
        txtCurrSmall.BackColor = Color.Yellow
    End Sub


    Private Sub tbCurr_Scroll(sender As Object, e As System.EventArgs) Handles tbCurr.Scroll
        Try
            If frmMain.SWLimit.blnSoftCurrLim = True Then
                If frmMain.SWLimit.dblSoftCurrMAX < Convert.ToDouble(udCurr.Value) Then
                    tbCurr.Value = frmMain.SWLimit.dblSoftCurrMAX * (10 ^ pspCtrl.intCurr_Digit)
                ElseIf frmMain.SWLimit.dblSoftCurrmin < pspCtrl.dblCurr_MAX AndAlso Convert.ToDouble(udCurr.Value) < frmMain.SWLimit.dblSoftCurrmin Then
                    tbCurr.Value = frmMain.SWLimit.dblSoftCurrmin * (10 ^ pspCtrl.intCurr_Digit)
                End If
            End If
            ' Scaled ticks are converted back to amps for the spinner, which stays yellow until
            ' the value is committed.
            udCurr.Value = tbCurr.Value / (10 ^ pspCtrl.intCurr_Digit)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tbCurr_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles tbCurr.KeyUp
        Try
            If frmMain.SWLimit.blnSoftCurrLim = True Then
                If frmMain.SWLimit.dblSoftCurrMAX < Convert.ToDouble(udCurr.Value) Then
                    tbCurr.Value = frmMain.SWLimit.dblSoftCurrMAX * (10 ^ pspCtrl.intCurr_Digit)
                ElseIf frmMain.SWLimit.dblSoftCurrmin < pspCtrl.dblCurr_MAX AndAlso Convert.ToDouble(udCurr.Value) < frmMain.SWLimit.dblSoftCurrmin Then
                    tbCurr.Value = frmMain.SWLimit.dblSoftCurrmin * (10 ^ pspCtrl.intCurr_Digit)
                End If
            End If
            udCurr.Value = tbCurr.Value / (10 ^ pspCtrl.intCurr_Digit)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tbCurr_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles tbCurr.MouseUp
        Try
            If frmMain.SWLimit.blnSoftCurrLim = True Then
                If frmMain.SWLimit.dblSoftCurrMAX < Convert.ToDouble(udCurr.Value) Then
                    tbCurr.Value = frmMain.SWLimit.dblSoftCurrMAX * (10 ^ pspCtrl.intCurr_Digit)
                ElseIf frmMain.SWLimit.dblSoftCurrmin < pspCtrl.dblCurr_MAX AndAlso Convert.ToDouble(udCurr.Value) < frmMain.SWLimit.dblSoftCurrmin Then
                    tbCurr.Value = frmMain.SWLimit.dblSoftCurrmin * (10 ^ pspCtrl.intCurr_Digit)
                End If
            End If
            udCurr.Value = tbCurr.Value / (10 ^ pspCtrl.intCurr_Digit)
        Catch ex As Exception

        End Try
    End Sub


    Private Sub udCurr_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles udCurr.KeyDown
        Try
            ' Enter applies the typed current. Unlike udCurr_ValueChanged, this path has no
            ' udCurrMax check.
            If e.KeyData = Keys.Return Then
                If udCurr.Text = "" Then
                    ' An empty spinner is refilled with frmMain's reset current before the value
                    ' is read.
                    udCurr.Text = frmMain.ResetCc
                End If
                If frmMain.SWLimit.blnSoftCurrLim = True Then
                    If frmMain.SWLimit.dblSoftCurrMAX < Convert.ToDouble(udCurr.Value) Then
                        pspCtrl.dblCurr = frmMain.SWLimit.dblSoftCurrMAX
                    ElseIf frmMain.SWLimit.dblSoftCurrmin < pspCtrl.dblCurr_MAX AndAlso Convert.ToDouble(udCurr.Value) < frmMain.SWLimit.dblSoftCurrmin Then
                        pspCtrl.dblCurr = frmMain.SWLimit.dblSoftCurrmin
                    Else
                        pspCtrl.dblCurr = Convert.ToDouble(udCurr.Value)
                    End If
                Else
                    pspCtrl.dblCurr = Convert.ToDouble(udCurr.Value)
                End If
                udCurr.Value = pspCtrl.dblCurr
                ' The trackbar is kept at the same setpoint, scaled by intCurr_Digit.
                tbCurr.Value = pspCtrl.dblCurr * (10 ^ pspCtrl.intCurr_Digit)
                udCurr.BackColor = SystemColors.Window
                ' Remembers the accepted value so udCurr_ValueChanged can revert to it.
                hdnCurrVal = CDec(pspCtrl.dblCurr)
            Else
                udCurr.BackColor = Color.Yellow
            End If
        Catch Ex As Exception
            ' On any failure the spinner shows the setpoint already held in pspCtrl again.
            udCurr.Value = pspCtrl.dblCurr
            udCurr.BackColor = SystemColors.Window
        End Try
    End Sub

    Private Sub udCurr_MouseWheel(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles udCurr.MouseWheel
        ' Marking the wheel event as handled stops the spinner from changing its value on
        ' scroll-wheel input.
        DirectCast(e, System.Windows.Forms.HandledMouseEventArgs).Handled = True
    End Sub

    Private Sub udCurr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udCurr.ValueChanged
        Try
            ' Same rule as the voltage spinner: only focused edits that differ from pspCtrl are
            ' applied, and anything else just marks the spinner yellow.
            If Not pspCtrl.dblCurr = Convert.ToDouble(udCurr.Value) And udCurr.Focused Then
                If frmMain.SWLimit.blnSoftCurrLim = True Then
                    If frmMain.SWLimit.dblSoftCurrMAX < Convert.ToDouble(udCurr.Value) Then
                        pspCtrl.dblCurr = frmMain.SWLimit.dblSoftCurrMAX
                    ElseIf frmMain.SWLimit.dblSoftCurrmin < pspCtrl.dblCurr_MAX AndAlso Convert.ToDouble(udCurr.Value) < frmMain.SWLimit.dblSoftCurrmin Then
                        pspCtrl.dblCurr = frmMain.SWLimit.dblSoftCurrmin
                    Else
                        pspCtrl.dblCurr = Convert.ToDouble(udCurr.Value)
                    End If
                Else
                    pspCtrl.dblCurr = Convert.ToDouble(udCurr.Value)
                End If
                ' A setpoint at or above udCurrMax is replaced by the last accepted value in
                ' hdnCurrVal.
                If Not pspCtrl.dblCurr >= udCurrMax Then
                    udCurr.Value = pspCtrl.dblCurr
                    tbCurr.Value = pspCtrl.dblCurr * (10 ^ pspCtrl.intCurr_Digit)
                    udCurr.BackColor = SystemColors.Window
                    hdnCurrVal = CDec(pspCtrl.dblCurr)
                Else
                    udCurr.Value = hdnCurrVal
                End If
            Else
                udCurr.BackColor = Color.Yellow
            End If
        Catch ex As Exception
            udCurr.Value = pspCtrl.dblCurr
            udCurr.BackColor = SystemColors.Window
        End Try
    End Sub

    Private Sub Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer.Tick
        ' chg collects whether any stop-event field differs, so SetStopEvent is called at most
        ' once per tick.
        chg = False

        If frmMain.blnSeqMode Then
            If frmMain.blnSeqRun Then
                ' groupBox3.Enabled acts as an edge flag, so the groups are toggled only on the
                ' tick where the sequence state changes.
                If groupBox3.Enabled Then
                    groupBox3.Enabled = False
                    groupBox5.Enabled = False
                    gbDeltaR.Enabled = False
                End If
            Else
                If Not groupBox3.Enabled Then
                    groupBox3.Enabled = True
                    groupBox5.Enabled = True
                    gbDeltaR.Enabled = True
                    ' When a sequence stops, the setpoints are re-queried from the instrument so
                    ' the form reflects whatever the sequence left behind.
                    frmMain.EnqueSend("VOLT?", frmMain.SendStateNum.REQ_VOLT)
                    frmMain.EnqueSend("CURR?", frmMain.SendStateNum.REQ_CURR)
                    frmMain.EnqueSend("VOLT:PROT?", frmMain.SendStateNum.REQ_OVP)
                    frmMain.EnqueSend("CURR:PROT?", frmMain.SendStateNum.REQ_OCP)
                    frmMain.EnqueSend("OUTP?", frmMain.SendStateNum.REQ_SEQ_RESET)
                End If
            End If
            ' In sequence mode the second tab cannot stay selected and is switched back to the
            ' first tab.
            If tabControl.SelectedIndex = 1 Then
                tabControl.SelectedIndex = 0
            End If
        Else
            If Not groupBox3.Enabled Then
                groupBox3.Enabled = True
                groupBox5.Enabled = True
                gbDeltaR.Enabled = True
            End If
        End If

        ' The form's cached copies are compared with pspCtrl, and a setter is called only when a
        ' value changed since the last tick. This is how edits made through the controls reach
        ' frmMain.
        If Not dblVolt = pspCtrl.dblVolt Then
            dblVolt = pspCtrl.dblVolt
            frmMain.SetCv(pspCtrl.dblVolt)
        End If
        If Not dblCurr = pspCtrl.dblCurr Then
            dblCurr = pspCtrl.dblCurr
            frmMain.SetCc(pspCtrl.dblCurr)
        End If
        If Not dblDeltaR = pspCtrl.dblDeltaR Then
            dblDeltaR = pspCtrl.dblDeltaR
            frmMain.SetDeltaR(pspCtrl.dblDeltaR)
        End If
        If Not dblOvp = pspCtrl.dblOvp Then
            dblOvp = pspCtrl.dblOvp
            frmMain.SetOvp(pspCtrl.dblOvp)
        End If
        If Not dblOcp = pspCtrl.dblOcp Then
            dblOcp = pspCtrl.dblOcp
            frmMain.SetOcp(pspCtrl.dblOcp)
        End If
        ' Stop-event settings are compared field by field against seCtrl. Any difference updates
        ' the cache and flags chg.
        If Not blnVoltUpper_Ena = seCtrl.blnVoltUpper_Ena Then
            chg = True
            blnVoltUpper_Ena = seCtrl.blnVoltUpper_Ena
        End If
        If Not dblVoltUpper = seCtrl.dblVoltUpper Then
            chg = True
            dblVoltUpper = seCtrl.dblVoltUpper
        End If
        If Not blnVoltLower_Ena = seCtrl.blnVoltLower_Ena Then
            chg = True
            blnVoltLower_Ena = seCtrl.blnVoltLower_Ena
        End If
        If Not dblVoltLower = seCtrl.dblVoltLower Then
            chg = True
            dblVoltLower = seCtrl.dblVoltLower
        End If
        If Not blnCurrUpper_Ena = seCtrl.blnCurrUpper_Ena Then
            chg = True
            blnCurrUpper_Ena = seCtrl.blnCurrUpper_Ena
        End If
        If Not dblCurrUpper = seCtrl.dblCurrUpper Then
            chg = True
            dblCurrUpper = seCtrl.dblCurrUpper
        End If
        If Not blnElapsedTime_Ena = seCtrl.blnElapsedTime_Ena Then
            chg = True
            blnElapsedTime_Ena = seCtrl.blnElapsedTime_Ena
        End If
        If Not tsElapsedTime = seCtrl.tsElapsedTime Then
            chg = True
            tsElapsedTime = seCtrl.tsElapsedTime
        End If
        If Not lngElapsedTime = seCtrl.lngElapsedTime Then
            chg = True
            lngElapsedTime = seCtrl.lngElapsedTime
        End If
        ' The whole seCtrl is passed at once, even if only one field changed.
        If chg Then frmMain.SetStopEvent(seCtrl)
    End Sub

    ''' <summary>
    ''' First shows the current pspCtrl setpoints, then overrides both spinners and pspCtrl with
    ''' frmMain's reset values.
    ''' </summary>
    Sub ResetCVCC()
        udVolt.Value = pspCtrl.dblVolt
        ' The trackbars are set from the values before the reset, so they show the old setpoints
        ' after this call.
        tbVolt.Value = pspCtrl.dblVolt * (10 ^ pspCtrl.intVolt_Digit)
        udCurr.Value = pspCtrl.dblCurr
        tbCurr.Value = pspCtrl.dblCurr * (10 ^ pspCtrl.intCurr_Digit)
        udVolt.BackColor = SystemColors.Window
        udCurr.BackColor = SystemColors.Window

        udVolt.Text = frmMain.ResetCv
        udCurr.Text = frmMain.ResetCc
        ' dblVolt and dblCurr are not updated here, so the next Timer_Tick sees a difference and
        ' calls SetCv and SetCc with the reset values.
        pspCtrl.dblVolt = frmMain.ResetCv
        pspCtrl.dblCurr = frmMain.ResetCc

        udVolt.BackColor = SystemColors.Window
        udCurr.BackColor = SystemColors.Window
        txtOvp.Text = pspCtrl.dblOvp.ToString("F" & pspCtrl.intOvp_Digit.ToString)
        txtOcp.Text = pspCtrl.dblOcp.ToString("F" & pspCtrl.intOcp_Digit.ToString)
        ' Markers are placed along a 188-pixel span (344 − 156) in proportion to the full-scale
        ' value. For example, OVP 30 with a full scale of 60 gives an offset of 94 px from
        ' intOvpPointX.
        LblOvpPoint.Location = New Point(CInt(pspCtrl.dblOvp / pspCtrl.dblVolt_MAX * (344 - 156)) + intOvpPointX, intOvpPointY)
        LblOvpPointText.Location = New Point(CInt(pspCtrl.dblOvp / pspCtrl.dblVolt_MAX * (344 - 156)) + intOvpPointTextX, intOvpPointTextY)
        LblOcpPoint.Location = New Point(CInt(pspCtrl.dblOcp / pspCtrl.dblCurr_MAX * (344 - 156)) + intOcpPointX, intOcpPointY)
        LblOcpPointText.Location = New Point(CInt(pspCtrl.dblOcp / pspCtrl.dblCurr_MAX * (344 - 156)) + intOcpPointTextX, intOcpPointTextY)
        ' Updating the cache means the next Timer_Tick does not call SetOvp or SetOcp for these
        ' values.
        dblOvp = pspCtrl.dblOvp
        dblOcp = pspCtrl.dblOcp
    End Sub

    Private Sub btnSetVolt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetVolt.Click
        ' Commits the spinner value directly, without the soft-limit clamp used by the typing and
        ' trackbar paths.
        pspCtrl.dblVolt = Convert.ToDouble(udVolt.Value)
        udVolt.BackColor = SystemColors.Window
    End Sub

    Private Sub btnSetCurr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetCurr.Click
        pspCtrl.dblCurr = Convert.ToDouble(udCurr.Value)
        udCurr.BackColor = SystemColors.Window
    End Sub


    Private Sub btnSetDeltaR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetDeltaR.Click
        pspCtrl.dblDeltaR = Convert.ToDouble(udDeltaR.Value)
        udDeltaR.BackColor = SystemColors.Window
    End Sub

    Private Sub udDeltaR_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles udDeltaR.KeyDown
        Try
            ' Keys.Enter and Keys.Return are the same key code, so this behaves like the other
            ' Enter handlers.
            If e.KeyData = Keys.Enter Then
                If udDeltaR.Text = "" Then
                    udDeltaR.Text = frmMain.ResetDr
                End If
                ' Delta-R is taken as typed. No soft limit or maximum check applies to it.
                pspCtrl.dblDeltaR = Convert.ToDouble(udDeltaR.Value)
                udDeltaR.Value = pspCtrl.dblDeltaR
                udDeltaR.BackColor = SystemColors.Window
                hdnDeltaRVal = CDec(pspCtrl.dblDeltaR)
            Else
                udDeltaR.BackColor = Color.Yellow
            End If
        Catch Exc As Exception
            ' On failure the spinner shows the delta-R already held in pspCtrl.
            udDeltaR.Value = pspCtrl.dblDeltaR
            udDeltaR.BackColor = SystemColors.Window
        End Try

    End Sub

    Private Sub udDeltaR_MouseWheel(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles udDeltaR.MouseWheel
        ' Suppresses scroll-wheel changes to delta-R, as udCurr_MouseWheel does for current.
        DirectCast(e, System.Windows.Forms.HandledMouseEventArgs).Handled = True
    End Sub

End Class
