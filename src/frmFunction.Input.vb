' Handles editing of this form's numeric text boxes and combo boxes, keeping a pending value for
' each setting in arraySndFnc next to the received value in arrayRcvFnc, both indexed by
' frmMain.SendStateNum. Numeric values are held as integers scaled by 1000 and shown with a
' per-field digit count. A TextChanged handler paints a box yellow once blnFncRcvEnd is True.
' Enter then runs Text_KeyDown, which parses, rounds, clamps and stores the entry and clears the
' yellow, while leaving a box that is still yellow reverts its text to the received value.
' Read-only boxes push focus to Panel1, and every combo box forwards its change to
' Selected_Index_Changed with its own slot.
Partial Public Class frmFunction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Commits a typed entry for slot StateNum. The text is converted to Decimal, rounded to
    ''' intParamDigit places through an "F" format round trip, multiplied by 1000 and cast to
    ''' Integer, and then compared with the received value. intParamMax and intParamMin are in the
    ''' same scaled units as the arrays. Any conversion failure, such as non-numeric text or a
    ''' product beyond the Integer range, lands in the Catch and restores the received value.
    ''' </summary>
    Private Sub Text_KeyDown(ByVal StateNum As frmMain.SendStateNum, ByVal TextBox As TextBox, ByVal intParamMax As Integer, ByVal intParamMin As Integer, ByVal intParamDigit As Integer)
        Try
            ' The same scaled value is recomputed in each condition. Example with intParamDigit 2:
            ' text "1.236" formats to "1.24", parses to 1.24 and becomes 1240. If arrayRcvFnc
            ' already holds 1240, the Else branch runs and nothing new is pending.
            If arrayRcvFnc(StateNum) <> CType(Decimal.Parse(CType(TextBox.Text, Decimal).ToString("F" & intParamDigit.ToString)) * 1000, Integer) Then
                ' Clamping example: with intParamMax 60000 and an entry of 75 at two digits, 75000
                ' exceeds the limit, so 60000 is stored and the box later shows "60.00".
                If intParamMax < CType(Decimal.Parse(CType(TextBox.Text, Decimal).ToString("F" & intParamDigit.ToString)) * 1000, Integer) Then
                    arraySndFnc(StateNum) = intParamMax
                ElseIf CType(Decimal.Parse(CType(TextBox.Text, Decimal).ToString("F" & intParamDigit.ToString)) * 1000, Integer) < intParamMin Then
                    arraySndFnc(StateNum) = intParamMin
                Else
                    arraySndFnc(StateNum) = CType(Decimal.Parse(CType(TextBox.Text, Decimal).ToString("F" & intParamDigit.ToString)) * 1000, Integer)
                End If

                ' Bold marks a pending value that differs from the received one. A clamped result
                ' that happens to equal arrayRcvFnc is shown regular, for example received 60000
                ' with an entry of 75 clamped back to 60000.
                If arraySndFnc(StateNum) = arrayRcvFnc(StateNum) Then
                    TextBox.Font = New Font("Meiryo UI", 9, FontStyle.Regular, GraphicsUnit.Point, 128)
                Else
                    TextBox.Font = New Font("Meiryo UI", 9, FontStyle.Bold, GraphicsUnit.Point, 128)
                End If
                ' Rewriting Text fires TextChanged, which turns the box yellow again while
                ' blnFncRcvEnd is True. The White set after the If/Else is what clears it, so that
                ' assignment must stay after both Text assignments.
                TextBox.Text = (CType(arraySndFnc(StateNum), Decimal) / 1000).ToString("F" & intParamDigit.ToString)
            Else
                TextBox.Font = New Font("Meiryo UI", 9, FontStyle.Regular, GraphicsUnit.Point, 128)
                ' Typing back the received value cancels any pending change for this slot by
                ' copying the received value into arraySndFnc.
                arraySndFnc(StateNum) = arrayRcvFnc(StateNum)
                TextBox.Text = (CType(arraySndFnc(StateNum), Decimal) / 1000).ToString("F" & intParamDigit.ToString)
            End If
            TextBox.BackColor = Color.White
        Catch ex As Exception
            ' The failure path shows the received value but leaves arraySndFnc as it was.
            ' BackColor is set last for the same TextChanged reason as in the normal path.
            TextBox.Text = (CType(arrayRcvFnc(StateNum), Decimal) / 1000).ToString("F" & intParamDigit.ToString)
            TextBox.Font = New Font("Meiryo UI", 9, FontStyle.Regular, GraphicsUnit.Point, 128)
            TextBox.BackColor = Color.White
        End Try
    End Sub

    ''' <summary>
    ''' Combo changes are handed to Selected_Index_Changed together with the SendStateNum slot that
    ''' belongs to this control.
    ''' </summary>
    Private Sub CmbSystSink_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CmbSystSink.SelectedIndexChanged
        Selected_Index_Changed(frmMain.SendStateNum.SYST_SINK, CmbSystSink)
    End Sub

    Private Sub CmbOutpMode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbOutpMode.SelectedIndexChanged
        Selected_Index_Changed(frmMain.SendStateNum.OUTP_MODE, CmbOutpMode)
    End Sub

    ''' <summary>
    ''' Read-only boxes hand focus to Panel1 so they cannot keep the caret. The same check guards
    ''' each text box below.
    ''' </summary>
    Private Sub TxtVoltSlewRis_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtVoltSlewRis.GotFocus
        If TxtVoltSlewRis.ReadOnly Then
            Panel1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Yellow here means the text was edited but not committed with Enter. Leaving the box discards
    ''' the edit and shows arrayRcvFnc, not the pending arraySndFnc value, using the volt digit
    ''' count. White is set after Text because the Text assignment itself re-marks the box yellow.
    ''' </summary>
    Private Sub TxtVoltSlewRis_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtVoltSlewRis.LostFocus
        If TxtVoltSlewRis.BackColor = Color.Yellow Then
            TxtVoltSlewRis.Text = (CType(arrayRcvFnc(frmMain.SendStateNum.VOLT_SLEW_RIS), Decimal) / 1000).ToString("F" & intVolt_Digit.ToString)
            TxtVoltSlewRis.Font = New Font("Meiryo UI", 9, FontStyle.Regular, GraphicsUnit.Point, 128)
            TxtVoltSlewRis.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Only a bare Enter commits, because KeyData includes modifiers, so Shift+Enter or Ctrl+Enter
    ''' does nothing here.
    ''' </summary>
    Private Sub TxtVoltSlewRis_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtVoltSlewRis.KeyDown
        If e.KeyData = Keys.Enter Then
            Text_KeyDown(frmMain.SendStateNum.VOLT_SLEW_RIS, TxtVoltSlewRis, intVolt_MAX, intVolt_min, intVolt_Digit)
        End If
    End Sub

    ''' <summary>
    ''' This yellow is the state LostFocus checks to decide whether to revert. Changes made while
    ''' blnFncRcvEnd is False leave the colour as it is.
    ''' </summary>
    Private Sub TxtVoltSlewRis_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtVoltSlewRis.TextChanged
        If blnFncRcvEnd Then
            TxtVoltSlewRis.BackColor = Color.Yellow
        End If
    End Sub

    ''' <summary>
    ''' TxtVoltSlewFall repeats the TxtVoltSlewRis pattern on slot VOLT_SLEW_FALL with the same
    ''' intVolt_ bounds and digit count.
    ''' </summary>
    Private Sub TxtVoltSlewFall_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtVoltSlewFall.GotFocus
        If TxtVoltSlewFall.ReadOnly Then
            Panel1.Focus()
        End If
    End Sub

    Private Sub TxtVoltSlewFall_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtVoltSlewFall.LostFocus
        If TxtVoltSlewFall.BackColor = Color.Yellow Then
            TxtVoltSlewFall.Text = (CType(arrayRcvFnc(frmMain.SendStateNum.VOLT_SLEW_FALL), Decimal) / 1000).ToString("F" & intVolt_Digit.ToString)
            TxtVoltSlewFall.Font = New Font("Meiryo UI", 9, FontStyle.Regular, GraphicsUnit.Point, 128)
            TxtVoltSlewFall.BackColor = Color.White
        End If
    End Sub

    Private Sub TxtVoltSlewFall_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtVoltSlewFall.KeyDown
        If e.KeyData = Keys.Enter Then
            Text_KeyDown(frmMain.SendStateNum.VOLT_SLEW_FALL, TxtVoltSlewFall, intVolt_MAX, intVolt_min, intVolt_Digit)
        End If
    End Sub

    Private Sub TxtVoltSlewFall_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtVoltSlewFall.TextChanged
        If blnFncRcvEnd Then
            TxtVoltSlewFall.BackColor = Color.Yellow
        End If
    End Sub

    ''' <summary>
    ''' The current boxes follow the same four-handler pattern but pass the intCurr_ bounds and
    ''' digit count instead of the intVolt_ ones.
    ''' </summary>
    Private Sub TxtCurrSlewRis_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCurrSlewRis.GotFocus
        If TxtCurrSlewRis.ReadOnly Then
            Panel1.Focus()
        End If
    End Sub

    Private Sub TxtCurrSlewRis_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCurrSlewRis.LostFocus
        ' Displaying a stored value divides by 1000 and formats it. For example, 1230 with
        ' intCurr_Digit 2 shows "1.23".
        If TxtCurrSlewRis.BackColor = Color.Yellow Then
            TxtCurrSlewRis.Text = (CType(arrayRcvFnc(frmMain.SendStateNum.CURR_SLEW_RIS), Decimal) / 1000).ToString("F" & intCurr_Digit.ToString)
            TxtCurrSlewRis.Font = New Font("Meiryo UI", 9, FontStyle.Regular, GraphicsUnit.Point, 128)
            TxtCurrSlewRis.BackColor = Color.White
        End If
    End Sub

    Private Sub TxtCurrSlewRis_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCurrSlewRis.KeyDown
        If e.KeyData = Keys.Enter Then
            Text_KeyDown(frmMain.SendStateNum.CURR_SLEW_RIS, TxtCurrSlewRis, intCurr_MAX, intCurr_min, intCurr_Digit)
        End If
    End Sub
    Private Sub TxtCurrSlewRis_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCurrSlewRis.TextChanged
        If blnFncRcvEnd Then
            TxtCurrSlewRis.BackColor = Color.Yellow
        End If
    End Sub

    Private Sub TxtCurrSlewFall_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCurrSlewFall.GotFocus
        If TxtCurrSlewFall.ReadOnly Then
            Panel1.Focus()
        End If
    End Sub

    Private Sub TxtCurrSlewFall_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCurrSlewFall.LostFocus
        If TxtCurrSlewFall.BackColor = Color.Yellow Then
            TxtCurrSlewFall.Text = (CType(arrayRcvFnc(frmMain.SendStateNum.CURR_SLEW_FALL), Decimal) / 1000).ToString("F" & intCurr_Digit.ToString)
            TxtCurrSlewFall.Font = New Font("Meiryo UI", 9, FontStyle.Regular, GraphicsUnit.Point, 128)
            TxtCurrSlewFall.BackColor = Color.White
        End If
    End Sub

    Private Sub TxtCurrSlewFall_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCurrSlewFall.KeyDown
        If e.KeyData = Keys.Enter Then
            Text_KeyDown(frmMain.SendStateNum.CURR_SLEW_FALL, TxtCurrSlewFall, intCurr_MAX, intCurr_min, intCurr_Digit)
        End If
    End Sub

    Private Sub TxtCurrSlewFall_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCurrSlewFall.TextChanged
        If blnFncRcvEnd Then
            TxtCurrSlewFall.BackColor = Color.Yellow
        End If
    End Sub

    ''' <summary>
    ''' TxtOutpDelOn and TxtOutpDelOff use the intDelayTime_ bounds and digit count, each on its own
    ''' slot.
    ''' </summary>
    Private Sub TxtOutpDelOn_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtOutpDelOn.GotFocus
        If TxtOutpDelOn.ReadOnly Then
            Panel1.Focus()
        End If
    End Sub

    Private Sub TxtOutpDelOn_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtOutpDelOn.LostFocus
        If TxtOutpDelOn.BackColor = Color.Yellow Then
            TxtOutpDelOn.Text = (CType(arrayRcvFnc(frmMain.SendStateNum.OUTP_DEL_ON), Decimal) / 1000).ToString("F" & intDelayTime_Digit.ToString)
            TxtOutpDelOn.Font = New Font("Meiryo UI", 9, FontStyle.Regular, GraphicsUnit.Point, 128)
            TxtOutpDelOn.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' The delay limits passed here are compared against the entry after scaling by 1000, so
    ''' intDelayTime_MAX and intDelayTime_min must be expressed in those scaled units.
    ''' </summary>
    Private Sub TxtOutpDelOn_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtOutpDelOn.KeyDown
        If e.KeyData = Keys.Enter Then
            Text_KeyDown(frmMain.SendStateNum.OUTP_DEL_ON, TxtOutpDelOn, intDelayTime_MAX, intDelayTime_min, intDelayTime_Digit)
        End If
    End Sub

    Private Sub TxtOutpDelOn_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtOutpDelOn.TextChanged
        If blnFncRcvEnd Then
            TxtOutpDelOn.BackColor = Color.Yellow
        End If
    End Sub

    Private Sub TxtOutpDelOff_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtOutpDelOff.GotFocus
        If TxtOutpDelOff.ReadOnly Then
            Panel1.Focus()
        End If
    End Sub

    Private Sub TxtOutpDelOff_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtOutpDelOff.LostFocus
        If TxtOutpDelOff.BackColor = Color.Yellow Then
            TxtOutpDelOff.Text = (CType(arrayRcvFnc(frmMain.SendStateNum.OUTP_DEL_OFF), Decimal) / 1000).ToString("F" & intDelayTime_Digit.ToString)
            TxtOutpDelOff.Font = New Font("Meiryo UI", 9, FontStyle.Regular, GraphicsUnit.Point, 128)
            TxtOutpDelOff.BackColor = Color.White
        End If
    End Sub

    Private Sub TxtOutpDelOff_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtOutpDelOff.KeyDown
        If e.KeyData = Keys.Enter Then
            Text_KeyDown(frmMain.SendStateNum.OUTP_DEL_OFF, TxtOutpDelOff, intDelayTime_MAX, intDelayTime_min, intDelayTime_Digit)
        End If
    End Sub

    Private Sub TxtOutpDelOff_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtOutpDelOff.TextChanged
        If blnFncRcvEnd Then
            TxtOutpDelOff.BackColor = Color.Yellow
        End If
    End Sub

    ''' <summary>
    ''' Each combo handler needs its own SendStateNum member. Reusing another control's member would
    ''' point two controls at one slot in the arrays.
    ''' </summary>
    Private Sub CmbSystTripMode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbSystTripMode.SelectedIndexChanged
        Selected_Index_Changed(frmMain.SendStateNum.SYST_TRIP_MODE, CmbSystTripMode)
    End Sub

    Private Sub CmbOutpExtMode_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CmbOutpExtMode.SelectedIndexChanged
        Selected_Index_Changed(frmMain.SendStateNum.OUTP_EXT_MODE, CmbOutpExtMode)
    End Sub

    Private Sub CmbMeasMvav_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CmbMeasMvav.SelectedIndexChanged
        Selected_Index_Changed(frmMain.SendStateNum.MEAS_MVAV, CmbMeasMvav)
    End Sub

    Private Sub CmbMeasCorrMode_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CmbMeasCorrMode.SelectedIndexChanged
        Selected_Index_Changed(frmMain.SendStateNum.MEAS_CORR_MODE, CmbMeasCorrMode)
    End Sub

    Private Sub CmbSystFan_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CmbSystFan.SelectedIndexChanged
        Selected_Index_Changed(frmMain.SendStateNum.SYST_FAN, CmbSystFan)
    End Sub

    Private Sub CmbSystPresMode_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CmbSystPresMode.SelectedIndexChanged
        Selected_Index_Changed(frmMain.SendStateNum.SYST_PRES_MODE, CmbSystPresMode)
    End Sub

    Private Sub CmbOutpHot_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CmbOutpHot.SelectedIndexChanged
        Selected_Index_Changed(frmMain.SendStateNum.OUTP_HOT, CmbOutpHot)
    End Sub

    Private Sub CmbSystMonMode_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CmbSystMonMode.SelectedIndexChanged
        Selected_Index_Changed(frmMain.SendStateNum.SYST_MON_MODE, CmbSystMonMode)
    End Sub

    Private Sub CmbSystKeylMode_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CmbSystKeylMode.SelectedIndexChanged
        Selected_Index_Changed(frmMain.SendStateNum.SYST_KEYL_MODE, CmbSystKeylMode)
    End Sub

    Private Sub CmbMemRecMode_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CmbMemRecMode.SelectedIndexChanged
        Selected_Index_Changed(frmMain.SendStateNum.MEM_REC_MODE, CmbMemRecMode)
    End Sub

    Private Sub CmbSystContVoltMode_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CmbSystContVoltMode.SelectedIndexChanged
        Selected_Index_Changed(frmMain.SendStateNum.SYST_CONT_VOLT_MODE, CmbSystContVoltMode)
    End Sub

    Private Sub CmbSystContCurrMode_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CmbSystContCurrMode.SelectedIndexChanged
        Selected_Index_Changed(frmMain.SendStateNum.SYST_CONT_CURR_MODE, CmbSystContCurrMode)
    End Sub

    ''' <summary>
    ''' TxtRes follows the same pattern on slot RES with the intRes_ bounds and digit count.
    ''' </summary>
    Private Sub TxtRes_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtRes.GotFocus
        If TxtRes.ReadOnly Then
            Panel1.Focus()
        End If
    End Sub

    Private Sub TxtRes_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtRes.LostFocus
        If TxtRes.BackColor = Color.Yellow Then
            TxtRes.Text = (CType(arrayRcvFnc(frmMain.SendStateNum.RES), Decimal) / 1000).ToString("F" & intRes_Digit.ToString)
            TxtRes.Font = New Font("Meiryo UI", 9, FontStyle.Regular, GraphicsUnit.Point, 128)
            TxtRes.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' As with the other boxes, clamping compares against intRes_MAX and intRes_min in the
    ''' 1000-scaled units, so changing those limits needs the same scaling.
    ''' </summary>
    Private Sub TxtRes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtRes.KeyDown
        If e.KeyData = Keys.Enter Then
            Text_KeyDown(frmMain.SendStateNum.RES, TxtRes, intRes_MAX, intRes_min, intRes_Digit)
        End If
    End Sub

    Private Sub TxtRes_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtRes.TextChanged
        If blnFncRcvEnd Then
            TxtRes.BackColor = Color.Yellow
        End If
    End Sub

    ''' <summary>
    ''' The remaining combo handlers, including the three on ALM_CONT_ slots, only forward their
    ''' slot and control, with no checks of their own in this file.
    ''' </summary>
    Private Sub CmbSystSer_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CmbSystSer.SelectedIndexChanged
        Selected_Index_Changed(frmMain.SendStateNum.SYST_SER, CmbSystSer)
    End Sub

    Private Sub CmbAlmContCv_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CmbAlmContCv.SelectedIndexChanged
        Selected_Index_Changed(frmMain.SendStateNum.ALM_CONT_CV, CmbAlmContCv)
    End Sub

    Private Sub CmbAlmContCc_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CmbAlmContCc.SelectedIndexChanged
        Selected_Index_Changed(frmMain.SendStateNum.ALM_CONT_CC, CmbAlmContCc)
    End Sub

    Private Sub CmbAlmContPl_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CmbAlmContPl.SelectedIndexChanged
        Selected_Index_Changed(frmMain.SendStateNum.ALM_CONT_PL, CmbAlmContPl)
    End Sub

End Class
