''' <summary>
''' Dialog that shows a Coordinator module's serial port, packet framing and XBee address settings
''' for editing, then writes them to the device and reboots it. The constructor stores the module
''' object, Load rejects other module types, initUI widens control limits and RefreshControl copies
''' the module's values into the controls. btnNext_Click copies the controls back through
''' SaveFrmControl, then calls WriteConfig, SaveConfig and ResetSystem in that order. For modules
''' whose version starts with "V2.", chk_changed keeps the timing mode and the timeout limit in step
''' with the two timing radio buttons. DialogResult tells the caller how the dialog ended: OK, No,
''' Abort or Cancel.
''' </summary>
Public Class frmWizCoo
    ''' <summary>
    ''' Untyped field holding frmMain.ProductName; only the write, save and reboot warning titles in
    ''' btnNext_Click use it, while the other captions read frmMain.ProgramName.
    ''' </summary>
    Private ProgramName = frmMain.ProductName
    ''' <summary>
    ''' Module object that every method reads or writes, set once by the constructor; Load reads its
    ''' ModuleType without a Nothing check, so the form needs a module object from the caller.
    ''' </summary>
    Private mduCfg As IMduable = Nothing

    Private Sub frmWizCoo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text &= " - " + frmMain.ProgramName

        ' Me.Close does not leave this handler, so Exit Sub keeps initUI and RefreshControl from
        ' running after the warning.
        If mduCfg.ModuleType <> IMduable.enmMduType.Coordinator Then
            MessageBox.Show("This module isn't Coordinator.", _
                            "Warning! - " + frmMain.ProgramName, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Warning)
            ' Cancel tells the caller that the module was refused for its type, as distinct from
            ' Abort (Close button) and No (write declined).
            Me.DialogResult = DialogResult.Cancel
            Me.Close()
            Exit Sub
        End If

        ' initUI must run before RefreshControl: assigning a Value above a NumericUpDown's Maximum
        ' throws, which would make RefreshControl report an error for packet lengths or timeouts
        ' above the old limits.
        initUI()
        RefreshControl()
    End Sub

    Private Sub initUI()
        nudPakLen.Maximum = 1500
        nudChrTmout.Maximum = 60000
        rdoChartmo.Checked = True
    End Sub

    Public Sub New(ByRef mduCfg As IMduable)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.mduCfg = mduCfg
    End Sub

    ''' <summary>
    ''' Copies the module's settings into the controls and returns True, or shows the exception and
    ''' returns False; the first failing assignment skips all those after it. Combo boxes are
    ''' indexed by the enum's numeric value, so an enum value of 3 selects the fourth item, and each
    ''' combo's item order must match its enum.
    ''' </summary>
    Private Function RefreshControl() As Boolean
        If Not mduCfg Is Nothing Then
            ' Only firmware versions such as "V2.1" offer a choice of timing mode; for "V1.5" both
            ' radio buttons are hidden.
            If mduCfg.ModuleVer.StartsWith("V2.") Then
                rdoChartmo.Visible = True
                rdoFrctmo.Visible = True
            Else
                rdoChartmo.Visible = False
                rdoFrctmo.Visible = False
            End If
        End If

        Try
            With mduCfg.PortCfg
                ' An enum value beyond the combo's item count makes SelectedIndex throw, and
                ' control passes to the Catch below.
                cmbBaudRate.SelectedIndex = CByte(.BaudRate)
                cmbDataBit.SelectedIndex = CByte(.DataBit)
                cmbParity.SelectedIndex = CByte(.Parity)
                cmbStopBit.SelectedIndex = CByte(.StopBit)

                If .SerTimmingMode = clsPortCfg.enmSerMode._FRC_TMO Then
                    rdoFrctmo.Checked = True
                Else
                    rdoChartmo.Checked = True
                End If
            End With

            With mduCfg
                nudPakLen.Value = CDec(.PacketLength)
                nudChrTmout.Value = CDec(.CharTmOut)
                nudDlmHex1.Value = CDec(.DelimiterHex1)
                nudDlmHex2.Value = CDec(.DelimiterHex2)
                cmbStripChar.SelectedIndex = CByte(.StripCharEnable)
                ' Checking radDlmEn fires its CheckedChanged handler, which shows the delimiter
                ' group and hides the packet panel. A DelimiterCtrl value outside the three cases
                ' leaves the radio buttons unchanged.
                Select Case .DelimiterCtrl
                    Case IMduable.enmDelimiterCtrl.NotUse
                        radDlmDis.Checked = True
                    Case IMduable.enmDelimiterCtrl.Delimiter1
                        radDlmEn.Checked = True
                        radDlm1.Checked = True
                    Case IMduable.enmDelimiterCtrl.Delimiter1_2
                        radDlmEn.Checked = True
                        radDlm12.Checked = True
                End Select

                ' Each of these throws if the value lies outside that control's Minimum and
                ' Maximum, which ends the copy.
                nudHiDesAddr.Value = CDec(.HiDesAddr)
                nudLowDesAddr.Value = CDec(.LowDesAddr)
                nudHiSerialXBee.Value = CDec(.HiSerialXBee)
                nudLowSerialXBee.Value = CDec(.LowSerialXBee)
                nudHiPanID.Value = CDec(.HiPanID)
                nudLowPanID.Value = CDec(.LowPanID)
                nudFirmwareVerXBee.Value = CDec(.FirmwareVerXBee)
                nudScanCh.Value = CDec(.ScanCh)

                lblModel.Text = .ModelName
                txtMduName.Text = .ModuleName

            End With

            Return True
        Catch ex As Exception
            MessageBox.Show("Error! Sub RefreshControl : " & ex.Message, _
                             "Error! - " + frmMain.ProgramName, _
                             MessageBoxButtons.OK, _
                             MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reverse of RefreshControl: writes controls into the module object field by field, so an
    ''' exception partway through leaves the fields before it already updated. CByte throws on
    ''' values over 255, and each CUInt or CByte rounds a fractional decimal to the nearest whole
    ''' number.
    ''' </summary>
    Private Function SaveFrmControl() As Boolean
        Try
            With mduCfg.PortCfg
                .BaudRate = cmbBaudRate.SelectedIndex
                .DataBit = cmbDataBit.SelectedIndex
                .Parity = cmbParity.SelectedIndex
                .StopBit = cmbStopBit.SelectedIndex

                ' The radio buttons decide the mode; this initial value is always replaced by one
                ' branch below.
                Dim tempsermode As clsPortCfg.enmSerMode = clsPortCfg.enmSerMode._CHAR_TMO
                If rdoChartmo.Checked Then
                    tempsermode = clsPortCfg.enmSerMode._CHAR_TMO
                Else
                    tempsermode = clsPortCfg.enmSerMode._FRC_TMO
                End If
                .SerTimmingMode = tempsermode
            End With

            With mduCfg
                .PacketLength = CUInt(nudPakLen.Value)
                .CharTmOut = CSng(nudChrTmout.Value)
                .DelimiterHex1 = CByte(nudDlmHex1.Value)
                .DelimiterHex2 = CByte(nudDlmHex2.Value)
                .StripCharEnable = cmbStripChar.SelectedIndex
                ' If radDlmEn is checked but neither radDlm1 nor radDlm12 is, DelimiterCtrl keeps
                ' its previous value.
                If radDlmDis.Checked Then
                    .DelimiterCtrl = IMduable.enmDelimiterCtrl.NotUse
                ElseIf radDlmEn.Checked Then
                    If radDlm1.Checked Then
                        .DelimiterCtrl = IMduable.enmDelimiterCtrl.Delimiter1
                    End If
                    If radDlm12.Checked Then
                        .DelimiterCtrl = IMduable.enmDelimiterCtrl.Delimiter1_2
                    End If
                End If

                .HiDesAddr = CInt(nudHiDesAddr.Value)
                .LowDesAddr = CUInt(nudLowDesAddr.Value)
                .HiSerialXBee = CUInt(nudHiSerialXBee.Value)
                .LowSerialXBee = CUInt(nudLowSerialXBee.Value)
                .HiPanID = CUInt(nudHiPanID.Value)
                .LowPanID = CUInt(nudLowPanID.Value)
                .FirmwareVerXBee = CUShort(nudFirmwareVerXBee.Value)
                .ScanCh = CByte(nudScanCh.Value)

                .ModuleName = txtMduName.Text
            End With

            Return True
        Catch ex As Exception
            MessageBox.Show("Error! Sub SaveFrmControl : " & ex.Message, _
                             "Error! - " + frmMain.ProgramName, _
                             MessageBoxButtons.OK, _
                             MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Both delimiter handlers act only on the button that becomes checked, because CheckedChanged
    ''' also fires on the button being cleared.
    ''' </summary>
    Private Sub radDlmEn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radDlmEn.CheckedChanged
        If radDlmEn.Checked Then
            gpbDlm.Visible = True
            pnlPacket.Visible = False
        End If
    End Sub

    Private Sub radDlmDis_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radDlmDis.CheckedChanged
        If radDlmDis.Checked Then
            gpbDlm.Visible = False
            pnlPacket.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Abort marks a close without writing anything to the module.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.DialogResult = DialogResult.Abort
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sequence is confirm, store controls, write to the device, save config, reboot, close the
    ''' port and wait with frmMain.Delay(13000, True); a SaveConfig failure only informs and carries
    ''' on, the other failures stop. DialogResult stays unset on those failures, so the dialog
    ''' remains open for another try. The Finally re-enables the panel and restores the cursor on
    ''' every exit, including the Exit Sub paths.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Me.Cursor = Cursors.WaitCursor
        pnlBase.Enabled = False
        Try
            If MessageBox.Show("Are you sure to write Module ?", _
                                       "Question - " + frmMain.ProgramName, _
                                       MessageBoxButtons.YesNo, _
                                       MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then
                Me.DialogResult = DialogResult.No
                Exit Sub
            End If

            If Not SaveFrmControl() Then
                MessageBox.Show("Can not save control.", _
                                       "Write Module - " & ProgramName, _
                                       MessageBoxButtons.OK, _
                                       MessageBoxIcon.Warning)
                Exit Sub
            End If

            If Not mduCfg.WriteConfig() Then
                MessageBox.Show("Can not write data.", _
                                       "Write Module - " & ProgramName, _
                                       MessageBoxButtons.OK, _
                                       MessageBoxIcon.Warning)
                Exit Sub
            End If

            If Not mduCfg.SaveConfig() Then
                MessageBox.Show("Can not save config.", _
                               "Save module - " & ProgramName, _
                               MessageBoxButtons.OK, _
                               MessageBoxIcon.Information)
            End If

            If Not mduCfg.ResetSystem() Then
                MessageBox.Show("Can not reboot module.", _
                       "Reboot module - " & ProgramName, _
                       MessageBoxButtons.OK, _
                       MessageBoxIcon.Information)
                Exit Sub
            End If

            Try
                frmMain.SerialPort1.Close()
            Catch ex As Exception When Err.Number = 57
                frmMain.SerialPort1.Close()
            Catch ex As Exception
                frmMain.ShowTssl("Error! Sub btnNext_Click : " & ex.Message)
                Exit Sub
            End Try

            frmMain.Delay(13000, True)
            Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            MessageBox.Show("Error! Sub btnNext_Click : " & ex.ToString, _
                             "Error! - " + frmMain.ProgramName, _
                             MessageBoxButtons.OK, _
                             MessageBoxIcon.Error)
        Finally
            pnlBase.Enabled = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' For "V2." modules this writes the chosen timing mode straight into the module object without
    ''' waiting for SaveFrmControl. Lowering Maximum clamps the current Value, so a timeout of 5000
    ''' becomes 100 when character timeout is chosen. It runs from both radio buttons' handlers and
    ''' reads the current checked state each time.
    ''' </summary>
    Private Sub chk_changed()
        If (Not mduCfg Is Nothing) AndAlso mduCfg.ModuleVer.StartsWith("V2.") Then
            If rdoChartmo.Checked Then
                mduCfg.PortCfg.SerTimmingMode = clsPortCfg.enmSerMode._CHAR_TMO
                ' Once lowered here, the maximum is raised again by a switch to force transmit.
                nudChrTmout.Maximum = 100
            Else
                mduCfg.PortCfg.SerTimmingMode = clsPortCfg.enmSerMode._FRC_TMO
                nudChrTmout.Maximum = 60000
            End If
            ' frmMain looks up the packet label heading and unit text by the timing mode's value.
            lblPackHead.Text = frmMain.sPacketCtrlHead(mduCfg.PortCfg.SerTimmingMode)
            lblPackUnit.Text = frmMain.sPacketCtrlUnit(mduCfg.PortCfg.SerTimmingMode)
        End If
    End Sub

    ''' <summary>
    ''' Both timing radio handlers share chk_changed, which decides the mode from rdoChartmo alone.
    ''' </summary>
    Private Sub rdoChartmo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoChartmo.CheckedChanged
        chk_changed()
    End Sub

    Private Sub rdoFrctmo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoFrctmo.CheckedChanged
        chk_changed()
    End Sub
End Class
