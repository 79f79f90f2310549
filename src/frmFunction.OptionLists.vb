' Builds the option lists and arranges the layout of a function-settings form according to the
' connected device, read from frmMain.strDevice_Info, frmMain.strSlewVolt_Max and the option flags
' on frmMain. A single routine first hides or collapses rows and group boxes for the HX
' identifier, then fills each combo box with numbered choices. Lists that depend on the device
' type or the maximum value get a different set of choices. Two adjustments are applied last: the
' fan row is added, and the serial setting is replaced by a label. The fan step moves the group
' boxes relative to wherever the earlier steps left them.
Partial Public Class frmFunction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every combo box gets its items in the order of their numeric prefixes, so each item's index
    ''' equals the number before the ＝ sign. Layout is changed in place by relative offsets, so
    ''' running this a second time would shift controls again and add duplicate items.
    ''' </summary>
    Private Sub Make_Function_Property()

        CmbSystSink.Items.Add("0＝OFF")
        CmbSystSink.Items.Add("1＝ON")

        ' For the HX identifier, the sink row is hidden and every row below it in the first group
        ' slides up by YLOCATION_MARGE. The first and fifth groups then shrink by that amount, and
        ' groups two to five move up by it.
        If frmMain.strDevice_Info.Contains("TORTENO,HX") Then
            CmbSystSink.Visible = False
            Label2.Visible = False

            Label3.Location = New Point(Label3.Location.X, Label3.Location.Y - YLOCATION_MARGE)
            Label4.Location = New Point(Label4.Location.X, Label4.Location.Y - YLOCATION_MARGE)
            Label5.Location = New Point(Label5.Location.X, Label5.Location.Y - YLOCATION_MARGE)
            Label6.Location = New Point(Label6.Location.X, Label6.Location.Y - YLOCATION_MARGE)
            Label7.Location = New Point(Label7.Location.X, Label7.Location.Y - YLOCATION_MARGE)
            Label9.Location = New Point(Label9.Location.X, Label9.Location.Y - YLOCATION_MARGE)
            Label10.Location = New Point(Label10.Location.X, Label10.Location.Y - YLOCATION_MARGE)
            Label11.Location = New Point(Label11.Location.X, Label11.Location.Y - YLOCATION_MARGE)
            Label12.Location = New Point(Label12.Location.X, Label12.Location.Y - YLOCATION_MARGE)
            Label13.Location = New Point(Label13.Location.X, Label13.Location.Y - YLOCATION_MARGE)
            Label14.Location = New Point(Label14.Location.X, Label14.Location.Y - YLOCATION_MARGE)
            Label32.Location = New Point(Label32.Location.X, Label32.Location.Y - YLOCATION_MARGE)
            Label33.Location = New Point(Label33.Location.X, Label33.Location.Y - YLOCATION_MARGE)
            Label34.Location = New Point(Label34.Location.X, Label34.Location.Y - YLOCATION_MARGE)
            Label35.Location = New Point(Label35.Location.X, Label35.Location.Y - YLOCATION_MARGE)
            Label36.Location = New Point(Label36.Location.X, Label36.Location.Y - YLOCATION_MARGE)
            Label37.Location = New Point(Label37.Location.X, Label37.Location.Y - YLOCATION_MARGE)

            CmbOutpMode.Location = New Point(CmbOutpMode.Location.X, CmbOutpMode.Location.Y - YLOCATION_MARGE)
            TxtVoltSlewRis.Location = New Point(TxtVoltSlewRis.Location.X, TxtVoltSlewRis.Location.Y - YLOCATION_MARGE)
            TxtVoltSlewFall.Location = New Point(TxtVoltSlewFall.Location.X, TxtVoltSlewFall.Location.Y - YLOCATION_MARGE)
            TxtCurrSlewRis.Location = New Point(TxtCurrSlewRis.Location.X, TxtCurrSlewRis.Location.Y - YLOCATION_MARGE)
            TxtCurrSlewFall.Location = New Point(TxtCurrSlewFall.Location.X, TxtCurrSlewFall.Location.Y - YLOCATION_MARGE)
            TxtOutpDelOn.Location = New Point(TxtOutpDelOn.Location.X, TxtOutpDelOn.Location.Y - YLOCATION_MARGE)
            TxtOutpDelOff.Location = New Point(TxtOutpDelOff.Location.X, TxtOutpDelOff.Location.Y - YLOCATION_MARGE)

            CmbSystTripMode.Location = New Point(CmbSystTripMode.Location.X, CmbSystTripMode.Location.Y - YLOCATION_MARGE)
            CmbOutpExtMode.Location = New Point(CmbOutpExtMode.Location.X, CmbOutpExtMode.Location.Y - YLOCATION_MARGE)
            CmbMeasMvav.Location = New Point(CmbMeasMvav.Location.X, CmbMeasMvav.Location.Y - YLOCATION_MARGE)
            CmbMeasCorrMode.Location = New Point(CmbMeasCorrMode.Location.X, CmbMeasCorrMode.Location.Y - YLOCATION_MARGE)

            ' The CmbAlmContPl row is hidden without shifting other controls, yet its items are
            ' still filled further down. Its SelectedIndex can therefore still be set.
            Label30.Visible = False
            CmbAlmContPl.Visible = False

            ' GroupBox5 is both shrunk and moved up, so its bottom edge rises by twice
            ' YLOCATION_MARGE.
            GroupBox1.Size = New Size(GroupBox1.Size.Width, GroupBox1.Size.Height - YLOCATION_MARGE)
            GroupBox5.Size = New Size(GroupBox5.Size.Width, GroupBox5.Size.Height - YLOCATION_MARGE)

            GroupBox2.Location = New Point(GroupBox2.Location.X, GroupBox2.Location.Y - YLOCATION_MARGE)
            GroupBox3.Location = New Point(GroupBox3.Location.X, GroupBox3.Location.Y - YLOCATION_MARGE)
            GroupBox4.Location = New Point(GroupBox4.Location.X, GroupBox4.Location.Y - YLOCATION_MARGE)
            GroupBox5.Location = New Point(GroupBox5.Location.X, GroupBox5.Location.Y - YLOCATION_MARGE)

            ' Without the F option, the output-mode combo is swapped for a label, and the slew,
            ' delay and resistance boxes become read-only grey boxes that are skipped by Tab.
            If frmMain.blnFOption_Ena = False Then

                CmbOutpMode.Visible = False
                ' This runs after the shift at the top of the branch, so the label lands on the
                ' combo's already-raised position rather than its designer position.
                LblOutpMode.Location = New Point(CmbOutpMode.Location.X, CmbOutpMode.Location.Y)
                LblOutpMode.Visible = True

                TxtVoltSlewRis.ReadOnly = True
                TxtVoltSlewRis.TabStop = False
                TxtVoltSlewRis.Cursor = Cursors.Default
                TxtVoltSlewRis.BackColor = Color.WhiteSmoke

                TxtVoltSlewFall.ReadOnly = True
                TxtVoltSlewFall.TabStop = False
                TxtVoltSlewFall.Cursor = Cursors.Default
                TxtVoltSlewFall.BackColor = Color.WhiteSmoke

                TxtCurrSlewRis.ReadOnly = True
                TxtCurrSlewRis.TabStop = False
                TxtCurrSlewRis.Cursor = Cursors.Default
                TxtCurrSlewRis.BackColor = Color.WhiteSmoke

                TxtCurrSlewFall.ReadOnly = True
                TxtCurrSlewFall.TabStop = False
                TxtCurrSlewFall.Cursor = Cursors.Default
                TxtCurrSlewFall.BackColor = Color.WhiteSmoke

                TxtOutpDelOn.ReadOnly = True
                TxtOutpDelOn.TabStop = False
                TxtOutpDelOn.Cursor = Cursors.Default
                TxtOutpDelOn.BackColor = Color.WhiteSmoke

                TxtOutpDelOff.ReadOnly = True
                TxtOutpDelOff.TabStop = False
                TxtOutpDelOff.Cursor = Cursors.Default
                TxtOutpDelOff.BackColor = Color.WhiteSmoke

                TxtRes.ReadOnly = True
                TxtRes.TabStop = False
                TxtRes.Cursor = Cursors.Default
                TxtRes.BackColor = Color.WhiteSmoke

            End If

            If frmMain.blnIOption_Ena = False Then
                LblSystContVoltIsol.Location = New Point(CmbSystContVoltIsol.Location.X, CmbSystContVoltIsol.Location.Y)
                LblSystContCurrIsol.Location = New Point(CmbSystContCurrIsol.Location.X, CmbSystContCurrIsol.Location.Y)
                CmbSystContVoltIsol.Visible = False
                CmbSystContCurrIsol.Visible = False
                LblSystContVoltIsol.Visible = True
                LblSystContCurrIsol.Visible = True
            End If

        Else

            ' For any device without the HX identifier, the second group is hidden, and the groups
            ' after it move up by a fixed 101 pixels instead of by YLOCATION_MARGE.
            GroupBox2.Visible = False

            GroupBox3.Location = New Point(GroupBox3.Location.X, GroupBox3.Location.Y - 101)
            GroupBox4.Location = New Point(GroupBox4.Location.X, GroupBox4.Location.Y - 101)
            GroupBox5.Location = New Point(GroupBox5.Location.X, GroupBox5.Location.Y - 101)

        End If

        ' The ZX identifier gets four output modes (0 to 3) and its own trip wording. Any other
        ' device gets eight output modes (0 to 7), so the valid index range of CmbOutpMode depends
        ' on the device.
        If frmMain.strDevice_Info.Contains("TORTENO,ZX") Then
            CmbOutpMode.Items.Add("0＝CV 優先、高速")
            CmbOutpMode.Items.Add("1＝CC 優先、高速")
            CmbOutpMode.Items.Add("2＝CV 優先ｽﾙｰﾚｰﾄ")
            CmbOutpMode.Items.Add("3＝CC 優先ｽﾙｰﾚｰﾄ")

            CmbSystTripMode.Items.Add("0＝ｽｲｯﾁﾝｸﾞ停止")
            CmbSystTripMode.Items.Add("1＝入力ﾊﾟﾜｰﾘﾚｰTRIP（重故障のみ）")
            CmbSystTripMode.Items.Add("2＝入力ﾊﾟﾜｰﾘﾚｰTRIP（重故障及びOVP、OCP）")
        Else
            CmbOutpMode.Items.Add("0＝CV 優先（高速）")
            CmbOutpMode.Items.Add("1＝CV 優先（中速）")
            CmbOutpMode.Items.Add("2＝CV 優先（低速）")
            CmbOutpMode.Items.Add("3＝CV ｽﾙｰﾚｰﾄ")
            CmbOutpMode.Items.Add("4＝CC 優先（高速）")
            CmbOutpMode.Items.Add("5＝CC 優先（中速）")
            CmbOutpMode.Items.Add("6＝CC 優先（低速）")
            CmbOutpMode.Items.Add("7＝CC ｽﾙｰﾚｰﾄ")

            CmbSystTripMode.Items.Add("0＝ｽｲｯﾁﾝｸﾞ停止")
            CmbSystTripMode.Items.Add("1＝入力ｽｲｯﾁTRIP（TRIP入力と重故障のみ）")
            CmbSystTripMode.Items.Add("2＝入力ｽｲｯﾁTRIP（TRIP入力と重故障及びOVP、OCP）")
        End If

        CmbOutpExtMode.Items.Add("0＝無効")
        CmbOutpExtMode.Items.Add("1＝ｼｮｰﾄ時出力ON、ｵｰﾌﾟﾝ時出力OFF")
        CmbOutpExtMode.Items.Add("2＝ｼｮｰﾄ時ﾊﾟﾈﾙ操作によるON/OFF 可、ｵｰﾌﾟﾝ時出力OFF")

        CmbMeasMvav.Items.Add("0＝なし")
        CmbMeasMvav.Items.Add("1＝あり")

        CmbMeasCorrMode.Items.Add("0＝補償動作OFF")
        CmbMeasCorrMode.Items.Add("1＝出力ON/OFF 操作及び設定変更時に実行。収束後の補償値を保持")
        CmbMeasCorrMode.Items.Add("2＝補償動作を連続して実行")

        CmbSystContVoltIsol.Items.Add("0＝無効")
        CmbSystContVoltIsol.Items.Add("1＝有効")

        CmbSystContCurrIsol.Items.Add("0＝無効")
        CmbSystContCurrIsol.Items.Add("1＝有効")

        CmbSystPresMode.Items.Add("0＝PRESET ﾓｰﾄﾞ終了後、PRESET内容を確定")
        CmbSystPresMode.Items.Add("1＝PRESET ﾓｰﾄﾞ中にPRESET内容を確定")

        CmbOutpHot.Items.Add("0＝OFF（TOGGLE）")
        CmbOutpHot.Items.Add("1＝MODE１（HOTSTART）")
        CmbOutpHot.Items.Add("2＝MODE２（HOTSTART）")

        CmbSystMonMode.Items.Add("0＝計測値表示")
        CmbSystMonMode.Items.Add("1＝設定値表示")

        CmbSystKeylMode.Items.Add("0＝LOCK キー以外無効")
        CmbSystKeylMode.Items.Add("1＝OUTPUT、LOCK キー以外無効")
        ' Only the wording of key-lock mode 2 differs by device; the list always has three items.
        If frmMain.strDevice_Info.Contains("TORTENO,ZX") Then
            CmbSystKeylMode.Items.Add("2＝VOLTAGE/CURRENT ﾂﾏﾐが無効")
        Else
            CmbSystKeylMode.Items.Add("2＝VOLTAGE/CURRENT ﾂﾏﾐ,PRESET,FUNC,OVP,OCPが無効")
        End If

        CmbMemRecMode.Items.Add("0＝ｼﾝｸﾞﾙｱｸｼｮﾝ")
        CmbMemRecMode.Items.Add("1＝ﾀﾞﾌﾞﾙｱｸｼｮﾝ")

        CmbSystContVoltMode.Items.Add("0＝前面パネル")
        CmbSystContVoltMode.Items.Add("1＝外部電圧(0～10V)")
        ' CInt expects strSlewVolt_Max to hold an integer-convertible string and throws on
        ' anything else. A value of exactly 2000 leaves only indexes 0 and 1. Any other value adds
        ' the three external-resistance modes, for five items.
        If CInt(frmMain.strSlewVolt_Max) <> 2000 Then
            CmbSystContVoltMode.Items.Add("2＝外部抵抗(0～10kΩA)")
            CmbSystContVoltMode.Items.Add("3＝外部抵抗(0～10kΩB)")
            CmbSystContVoltMode.Items.Add("4＝外部抵抗(0～10kΩC)")
        End If

        CmbSystContCurrMode.Items.Add("0＝前面パネル")
        CmbSystContCurrMode.Items.Add("1＝外部電圧(0～10V)")
        ' The same 2000 test as for the voltage list, so both control-mode lists always have the
        ' same length.
        If CInt(frmMain.strSlewVolt_Max) <> 2000 Then
            CmbSystContCurrMode.Items.Add("2＝外部抵抗(0～10kΩA)")
            CmbSystContCurrMode.Items.Add("3＝外部抵抗(0～10kΩB)")
            CmbSystContCurrMode.Items.Add("4＝外部抵抗(0～10kΩC)")
        End If

        CmbSystSer.Items.Add("0＝マスター")
        CmbSystSer.Items.Add("1＝スレーブ")
        ' The serial combo becomes a label when the maximum is 2000. It also becomes a label when
        ' the device info contains the ZX identifier and also contains M or H anywhere, or L with
        ' the F option disabled. The letters are searched in the whole device info string, not in
        ' a specific field.
        If CInt(frmMain.strSlewVolt_Max) = 2000 OrElse (((frmMain.strDevice_Info.Contains("TORTENO,ZX") AndAlso frmMain.strDevice_Info.Contains("M")) _
                                                            OrElse (frmMain.strDevice_Info.Contains("TORTENO,ZX") AndAlso frmMain.strDevice_Info.Contains("H")) _
                                                            OrElse (frmMain.strDevice_Info.Contains("TORTENO,ZX") AndAlso frmMain.strDevice_Info.Contains("L") AndAlso Not frmMain.blnFOption_Ena))) Then
            LblSystSer.Location = New Point(CmbSystSer.Location.X, CmbSystSer.Location.Y)
            CmbSystSer.Visible = False
            LblSystSer.Visible = True
        End If

        ' The three alarm-contact lists share identical choices. Each is filled regardless of
        ' whether its row is visible.
        CmbAlmContCv.Items.Add("0＝LEVEL1_ALM に含まず")
        CmbAlmContCv.Items.Add("1＝LEVEL1_ALM に含む")

        CmbAlmContCc.Items.Add("0＝LEVEL1_ALM に含まず")
        CmbAlmContCc.Items.Add("1＝LEVEL1_ALM に含む")

        CmbAlmContPl.Items.Add("0＝LEVEL1_ALM に含まず")
        CmbAlmContPl.Items.Add("1＝LEVEL1_ALM に含む")

        ' When bln400NFnc_Ena is set, a fan row is added, GroupBox1 grows by YLOCATION_MARGE, and
        ' groups two to five move down by the same amount. The second group moves even if it was
        ' hidden earlier.
        If frmMain.bln400NFnc_Ena = True Then
            CmbSystFan.Items.Add("0=表示のみ")
            CmbSystFan.Items.Add("1=出力停止(異常停止)")

            ' The fan combo is placed one margin below CmbMeasCorrMode, and its label one margin
            ' below Label14, reading both positions after any HX shift. For example, on an HX
            ' device whose CmbMeasCorrMode started at Y=200 with a margin of 25, that combo sits
            ' at 175, so the fan row goes back to 200.
            CmbSystFan.Location = New Point(CmbMeasCorrMode.Location.X, CmbMeasCorrMode.Location.Y + YLOCATION_MARGE)
            Label8.Location = New Point(Label14.Location.X, Label14.Location.Y + YLOCATION_MARGE)

            CmbSystFan.Visible = True
            Label8.Visible = True

            ' This reverses the HX collapse of GroupBox1 and of the group offsets. On an HX device
            ' with this flag, GroupBox1's height and groups two to four return to their designer
            ' values, while GroupBox5 keeps the reduced height it was given earlier.
            GroupBox1.Size = New Size(GroupBox1.Size.Width, GroupBox1.Size.Height + YLOCATION_MARGE)
            GroupBox2.Location = New Point(GroupBox2.Location.X, GroupBox2.Location.Y + YLOCATION_MARGE)
            GroupBox3.Location = New Point(GroupBox3.Location.X, GroupBox3.Location.Y + YLOCATION_MARGE)
            GroupBox4.Location = New Point(GroupBox4.Location.X, GroupBox4.Location.Y + YLOCATION_MARGE)
            GroupBox5.Location = New Point(GroupBox5.Location.X, GroupBox5.Location.Y + YLOCATION_MARGE)
        Else
            ' Both fan controls are hidden explicitly, so they stay hidden whatever their designer
            ' visibility.
            CmbSystFan.Visible = False
            Label8.Visible = False
        End If

    End Sub

End Class
