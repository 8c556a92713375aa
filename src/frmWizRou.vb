''' <summary>
''' Dialog that edits a Router module's settings held in an IMduable object and writes them back to
''' the device. The constructor stores the configuration object, and Load turns away any module that
''' is not a Router. For a Router, initUI sets control limits and RefreshControl copies the object's
''' values into the controls. On Next, SaveFrmControl copies the controls back into the same object,
''' then the module is written, saved and reset in turn, and frmMain's serial port is closed. The
''' two timing radios are shown only for modules whose version starts with "V2.", and they change
''' the character-timeout limit and the packet labels through chk_changed.
''' </summary>
Public Class frmWizRou
    ''' <summary>
    ''' Read once when the form is created; only the captions of btnNext_Click's failure messages
    ''' use it, while other captions use frmMain.ProgramName.
    ''' </summary>
    Private ProgramName = frmMain.ProductName

    ''' <summary>
    ''' Configuration object passed to the constructor; every other method reads or writes it, so
    ''' edits made here reach whoever holds the same object.
    ''' </summary>
    Private mduCfg As IMduable = Nothing

    Private Sub frmWizRou_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = Me.Text & " - " & frmMain.ProgramName
        ' Runs before any control is filled, so a module that is not a Router closes the dialog
        ' with Cancel and nothing is read or written.
        If mduCfg.ModuleType <> IMduable.enmMduType.Router Then
            MessageBox.Show("This module isn't Router.", "Warning! - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
            Exit Sub
        End If
        Call initUI()
        Call RefreshControl()
    End Sub

    Private Sub initUI()
        nudPakLen.Maximum = 1500
        nudChrTmout.Maximum = 60000
        ' Checking this radio raises rdoChartmo_CheckedChanged, so chk_changed runs here before
        ' RefreshControl loads the values.
        rdoChartmo.Checked = True
    End Sub
    Public Sub New(ByRef mduCfg As IMduable)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.mduCfg = mduCfg
    End Sub

    Private Function RefreshControl() As Boolean
        'Modify for V2.x
        If mduCfg IsNot Nothing Then
            ' The version decides whether the timing mode choice is offered; for any version not
            ' starting with "V2." the radios stay hidden and chk_changed leaves the limit and
            ' labels unchanged.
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
                ' Stored values are used directly as list positions, so the item order in each
                ' combo must match the stored numbering; for example a BaudRate of 3 selects the
                ' fourth entry.
                cmbBaudRate.SelectedIndex = .BaudRate
                cmbDataBit.SelectedIndex = .DataBit
                cmbParity.SelectedIndex = .Parity
                cmbStopBit.SelectedIndex = .StopBit
                ' The mode radio is set before nudChrTmout.Value, so chk_changed has already set
                ' the matching Maximum when the value is assigned.
                If .SerTimmingMode = clsPortCfg.enmSerMode._FRC_TMO Then
                    rdoFrctmo.Checked = True
                Else
                    rdoChartmo.Checked = True
                End If
            End With

            With mduCfg
                nudPakLen.Value = .PacketLength
                nudChrTmout.Value = .CharTmOut
                nudDlmHex1.Value = .DelimiterHex1
                nudDlmHex2.Value = .DelimiterHex2
                cmbStripChar.SelectedIndex = .StripCharEnable
                ' radDlmEn and radDlm1 or radDlm12 are set together because enabling delimiters
                ' and choosing one or two delimiters are separate radio groups; a value outside
                ' these three cases leaves the radios as they were.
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
                nudHiDesAddr.Value = .HiDesAddr
                nudLowDesAddr.Value = .LowDesAddr
                nudHiSerialXBee.Value = .HiSerialXBee
                nudLowSerialXBee.Value = .LowSerialXBee
                nudHiPanID.Value = .HiPanID
                nudLowPanID.Value = .LowPanID
                nudFirmwareVerXBee.Value = .FirmwareVerXBee
                nudScanCh.Value = .ScanCh
                lblModel.Text = .ModelName
                txtMduName.Text = .ModuleName
            End With
            Return True
        Catch ex As Exception
            MessageBox.Show("Error! Sub RefreshControl : " & ex.Message, "Error! - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    Private Function SaveFrmControl() As Boolean
        Try
            With mduCfg.PortCfg
                .BaudRate = cmbBaudRate.SelectedIndex
                .DataBit = cmbDataBit.SelectedIndex
                .Parity = cmbParity.SelectedIndex
                .StopBit = cmbStopBit.SelectedIndex
                ' The timing mode is rebuilt from the radio even when the radios are hidden.
                Dim stMode As clsPortCfg.enmSerMode = clsPortCfg.enmSerMode._CHAR_TMO
                If rdoChartmo.Checked = True Then
                    stMode = clsPortCfg.enmSerMode._CHAR_TMO
                Else
                    stMode = clsPortCfg.enmSerMode._FRC_TMO
                End If
                .SerTimmingMode = stMode
            End With

            With mduCfg
                .PacketLength = nudPakLen.Value
                .CharTmOut = nudChrTmout.Value
                .DelimiterHex1 = nudDlmHex1.Value
                .DelimiterHex2 = nudDlmHex2.Value
                .StripCharEnable = cmbStripChar.SelectedIndex
                ' If delimiters are enabled but neither radDlm1 nor radDlm12 is checked,
                ' DelimiterCtrl keeps its previous value.
                If radDlmDis.Checked = True Then
                    .DelimiterCtrl = IMduable.enmDelimiterCtrl.NotUse
                ElseIf radDlmEn.Checked = True Then
                    If radDlm1.Checked = True Then
                        .DelimiterCtrl = IMduable.enmDelimiterCtrl.Delimiter1
                    End If
                    If radDlm12.Checked = True Then
                        .DelimiterCtrl = IMduable.enmDelimiterCtrl.Delimiter1_2
                    End If
                End If
                .HiDesAddr = nudHiDesAddr.Value
                .LowDesAddr = nudLowDesAddr.Value
                .HiSerialXBee = nudHiSerialXBee.Value
                .LowSerialXBee = nudLowSerialXBee.Value
                .HiPanID = nudHiPanID.Value
                .LowPanID = nudLowPanID.Value
                .FirmwareVerXBee = nudFirmwareVerXBee.Value
                .ScanCh = nudScanCh.Value
                .ModuleName = txtMduName.Text
            End With
            Return True
        Catch ex As Exception
            MessageBox.Show("Error! Sub SaveFrmControl : " & ex.Message, "Error! - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Both radios raise CheckedChanged on each switch, so each handler acts only when its own
    ''' radio becomes checked; enabling shows the delimiter group and hides the packet panel.
    ''' </summary>
    Private Sub radDlmEn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radDlmEn.CheckedChanged
        If radDlmEn.Checked = True Then
            gpbDlm.Visible = True
            pnlPacket.Visible = False
        End If
    End Sub

    Private Sub radDlmDis_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radDlmDis.CheckedChanged
        If radDlmDis.Checked = True Then
            gpbDlm.Visible = False
            pnlPacket.Visible = True
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' Controls stay disabled while the device is written; the Finally block restores them on
        ' every exit, including the early Exit Sub returns.
        Cursor = Cursors.WaitCursor
        pnlBase.Enabled = False
        Try
            If MessageBox.Show("Are you sure to write Module ?", "Question - " & frmMain.ProgramName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then
                ' Declining sets No, which closes the dialog when it is shown modally; a failure
                ' in the later steps sets no result, so the form stays open for another try.
                Me.DialogResult = Windows.Forms.DialogResult.No
                Exit Sub
            End If

            ' The steps run in a fixed order: the object must hold the edited values before
            ' WriteConfig sends them, then SaveConfig and ResetSystem follow; the first step that
            ' returns False stops the chain with a message.
            If SaveFrmControl() = False Then
                MessageBox.Show("Can not save control.", "Write Module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            If mduCfg.WriteConfig() = False Then
                MessageBox.Show("Can not write data.", "Write Module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            If mduCfg.SaveConfig() = False Then
                MessageBox.Show("Can not save config.", "Save module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            If mduCfg.ResetSystem() = False Then
                MessageBox.Show("Can not reboot module.", "Reboot module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            Try
                ' The port on frmMain is closed only after the reset; an error with any other
                ' number is reported on frmMain's status text and no result is set.
                frmMain.SerialPort1.Close()
            Catch ex As Exception
                If Err.Number = 57 Then
                    frmMain.SerialPort1.Close()
                Else
                    Call frmMain.ShowTssl("Error! Sub btnNext_Click : " & ex.Message)
                    Exit Sub
                End If
            End Try

            ' Waits through frmMain.Delay before returning OK, so the caller regains control only
            ' after this pause.
            frmMain.Delay(13000, True)
            Me.DialogResult = Windows.Forms.DialogResult.OK

        Catch ex As Exception
            MessageBox.Show("Error! Sub btnNext_Click : " & ex.ToString, "Error! - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            pnlBase.Enabled = True
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Both timing radios call this, once for the radio being unchecked and once for the one being
    ''' checked; the outcome depends only on which is checked at that moment, so the second call
    ''' gives the same result. It writes the mode straight into mduCfg.PortCfg, sets nudChrTmout's
    ''' maximum to 100 for character timeout or 60000 otherwise, and fills the packet labels from
    ''' frmMain's tables indexed by that mode.
    ''' </summary>
    Private Sub chk_changed()
        If mduCfg IsNot Nothing Then
            If mduCfg.ModuleVer.StartsWith("V2.") Then
                If rdoChartmo.Checked = True Then
                    mduCfg.PortCfg.SerTimmingMode = clsPortCfg.enmSerMode._CHAR_TMO
                    nudChrTmout.Maximum = 100
                Else
                    mduCfg.PortCfg.SerTimmingMode = clsPortCfg.enmSerMode._FRC_TMO
                    nudChrTmout.Maximum = 60000
                End If
                lblPackHead.Text = frmMain.sPacketCtrlHead(mduCfg.PortCfg.SerTimmingMode)
                lblPackUnit.Text = frmMain.sPacketCtrlUnit(mduCfg.PortCfg.SerTimmingMode)
            End If
        End If
    End Sub

    Private Sub rdoChartmo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoChartmo.CheckedChanged
        Call chk_changed()
    End Sub

    Private Sub rdoFrctmo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoFrctmo.CheckedChanged
        Call chk_changed()
    End Sub
End Class
