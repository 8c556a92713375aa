' Handles the main form's option and tab events: clearing the send and read boxes, loading a
' network XML file into mduCfg, rescanning serial ports, and opening small dialogs that edit
' mduCfg settings. Each dialog is seeded from mduCfg before ShowDialog, and its value is written
' back only when the result is OK. The router dialog works in router counts while mduCfg stores
' NH, so find_router_amount and find_nh convert between the two.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "tab send events"
    ''' <summary>
    ''' Clears the send box on Enter only while the USB toolbar button's text is Disconnect; any
    ''' other text leaves the typed line in place.
    ''' </summary>
    Private Sub txtSend_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSend.KeyUp
        Dim key As Keys = e.KeyCode
        Select Case key
            Case Keys.Enter
                If (tsbUsbCon.Text <> "Connect") AndAlso _
                    (tsbUsbCon.Text = "Disconnect") Then
                    txtSend.Clear()
                End If
        End Select
    End Sub
#End Region

#Region "tab recive events"
    ''' <summary>
    ''' function clear all read text content 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        Me.txtRead.Text = String.Empty
    End Sub
#End Region

#Region "USB - Network Config"

#Region "Network Config"

    ''' <summary>
    ''' Function Open Network Config File from user
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tsmiOpenNtwFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiOpenNtwFile.Click
        ' The outer Try lets the Finally block re-enable the form and restore the cursor on every
        ' path, including a cancelled dialog.
        Try
            Me.Cursor = Cursors.WaitCursor
            EnableFrm(False)
            ofdlNetwork.Filter = "Network Files ( *.xml )|*.xml"
            If (ofdlNetwork.ShowDialog() = DialogResult.OK) Then

                Try
                    ' The reader is built around mduCfg, so a successful OpenFile is followed by
                    ' RefreshControl to bring the form in line with it.
                    Dim networkFile As New clsNetworkCfgFile(mduCfg)

                    If networkFile.OpenFile(ofdlNetwork.FileName) Then
                        'tampilkan ke form
                        mduCfg.RefreshControl()
                        MessageBox.Show("Open Network File succeed.", "Information - " & ProgramName, _
                                        MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ShowTssl("Open Network File succeed.")
                    Else
                        MessageBox.Show("Can't open Network File", "Error - " & ProgramName, _
                                        MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ShowTssl("Can't open Network File.")
                    End If
                Catch ex As Exception
                    ShowTssl("Error! Func tsbOpenNetwork_Click : " & ex.ToString())
                End Try

            Else
                ShowTssl("Cancel by user")
            End If

        Catch ex As Exception
            ShowTssl("Error! Func tsbOpenNetwork_Click : " & ex.ToString())
        Finally
            EnableFrm(True)
            Me.Cursor = Cursors.Default
        End Try
    End Sub


#End Region


    '***** Re-Scan Serial Ports               
    Private Sub tspCmbComm_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tspCmbComm.Click, tspCmbComm.DropDown
        ' Runs both on a click and when the list drops down, so the port list is rebuilt each time
        ' the user opens it.
        RefreshCOMPort()
    End Sub
#End Region


    Private Sub tsmiWirelessMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiWirelessMode.Click
        Dim WirelessMode As New frmWirelessMode( _
                                CType(mduCfg.WirelessMode, clsMduRC35v2_0.__WIRELESS_MODE))
        If (WirelessMode.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            mduCfg.WirelessMode = WirelessMode.Mode
        End If
    End Sub

    Private Sub chk_changed()
        ' Does nothing before mduCfg exists or for a module version not starting with V2., so
        ' those modules keep their timing mode and limits.
        If ((Not mduCfg Is Nothing) AndAlso _
            mduCfg.ModuleVer.StartsWith("V2.")) Then
            If (Me.rdoChartmo.Checked) Then
                mduCfg.PortCfg.SerTimmingMode = clsPortCfg.enmSerMode._CHAR_TMO
                ' Character timeout is limited to 100; frame timeout gets the designer's 60000
                ' back.
                nudChrTmout.Maximum = 100
            Else
                mduCfg.PortCfg.SerTimmingMode = clsPortCfg.enmSerMode._FRC_TMO
                nudChrTmout.Maximum = 60000
            End If
            ' Both captions are looked up by the new timing mode, so the packet-control header and
            ' unit follow the selected radio button.
            Me.lblPackHead.Text = sPacketCtrlHead(mduCfg.PortCfg.SerTimmingMode)
            Me.lblPackUnit.Text = sPacketCtrlUnit(mduCfg.PortCfg.SerTimmingMode)
        End If
    End Sub

    Private Sub rdoChartmo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoChartmo.CheckedChanged
        chk_changed()
    End Sub

    Private Sub rdoFrctmo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoFrctmo.CheckedChanged
        chk_changed()
    End Sub

    ''' <summary>
    ''' Converts NH to a router count: (nh*50+100)*3, divided by 600 and rounded up, minus one. For
    ''' example, nh 10 gives 1800, exactly 3, so 2; nh 7 gives 1350, rounded up to 3, also 2; nh 0
    ''' gives 300, rounded up to 1, so 0.
    ''' </summary>
    Private Function find_router_amount(ByVal nh As Byte) As Byte
        Dim vpacket As Decimal = 0
        Dim rnum As Decimal = 0
        Dim rr As Decimal = 0
        find_router_amount = 0

        vpacket = (nh * 50 + 100) * 3
        rr = vpacket Mod 600
        rnum = vpacket \ 600

        If rr > 0 Then
            rnum = rnum + 1
        End If

        find_router_amount = CByte(rnum)
        If find_router_amount > 0 Then
            find_router_amount = find_router_amount - 1
        End If
    End Function

    ''' <summary>
    ''' Inverse of find_router_amount: adds one back while below __MAX_ROUTER, then solves
    ''' (nh*50+100)*3 = rNum*600. For example, 2 becomes 3, 1800/3 is 600, minus 100 is 500, and /50
    ''' gives NH 10, the top of the 7–10 band.
    ''' </summary>
    Private Function find_nh(ByVal rNum As Byte) As Byte
        If rNum < __MAX_ROUTER Then rNum += 1
        find_nh = ((rNum * 600) / 3D - 100D) / _
                   50D
    End Function

    Private Sub tsmiRouterNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiRouterNumber.Click
        Dim frmRouterNum As New frmRouterNum
        Dim nh As Byte = mduCfg.PortCfg.NH
        Dim r_amount As Byte = find_router_amount(nh)

        frmRouterNum.RouterAmount = r_amount
        If (frmRouterNum.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            r_amount = frmRouterNum.RouterAmount
            nh = find_nh(r_amount)
            mduCfg.PortCfg.NH = nh
        End If
    End Sub

    Private Sub tsmiSerialMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiSerialType.Click
        Dim RS485_422 As New frmSerialPortType()
        ' Seeded through the property; the dialog's Load handler runs afterwards and ticks the
        ' matching radio button.
        RS485_422.TypeCon = mduCfg.PortCfg.TypCon
        If (RS485_422.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            mduCfg.PortCfg.TypCon = RS485_422.TypeCon
        End If
    End Sub

End Class
