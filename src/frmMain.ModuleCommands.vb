' Connects to a serial radio module, reads, writes and reboots it through mduCfg, and runs a
' multi-step setup wizard for a coordinator, a router and repeaters. Raw commands go through
' SendCommandBase, which frames them with the "#01" prefix and a carriage return, polls the port
' until the reply ends or tmrTmOut sets the shared timeOutFlag, and logs both directions in
' txtRead. SendCommand retries SendCommandBase, and CropSendCommand splits long register ranges
' into several SendCommand calls. The caption of tsbUsbCon ("Connect" or "Disconnect") is the
' connection state that the handlers test. The click handlers disable the form while they work and
' re-enable it in Finally.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Port Method"

#Region "Connect,Disconnect"
    ''' <summary>
    ''' Toggles the connection by the button's own caption: "Connect" opens the port, marks the UI
    ''' connected and loads the module configuration into the controls, and "Disconnect" closes the
    ''' port. Any exception in the connect path closes the port again and resets the display, so the
    ''' UI does not stay marked connected.
    ''' </summary>
    Private Sub tsbCon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbUsbCon.Click
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Try
            ' The outer Finally re-enables the form on every path, including the Exit Try below.
            EnableFrm(False)
            If tsbUsbCon.Text = "Connect" Then
                ' A failed OpenPort leaves through Exit Try before DisplayConON(True), so the UI
                ' stays in the disconnected state.
                If OpenPort() = False Then
                    Exit Try
                End If
                DisplayConON(True)
                ' The port stays open and marked connected even when ReadConfig fails; only the
                ' message reports it.
                If mduCfg.ReadConfig Then
                    mduCfg.RefreshControl()
                    MessageBox.Show("Connect module succeeded.", "Connect module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ShowTssl("Connect module succeeded.")
                Else
                    MessageBox.Show("Not Successfully. Load Config Module", "Load Config Module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ShowTssl("Not Successfully. Load Config Module")
                End If
            ElseIf tsbUsbCon.Text = "Disconnect" Then
                Try
                    If Me.SerialPort1.IsOpen Then Me.SerialPort1.Close()
                Catch ioEx As Exception When Err.Number = 57
                    ' Trap exception if not close port, Then close port.
                    Me.SerialPort1.Close()
                Catch exComm As Exception
                    ' The exception that is thrown when an I/O error occurs on the serial port.
                    MessageBox.Show(exComm.Message, "Error! Port Close - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    ' Runs even when Close throws, so a Disconnect click always returns the
                    ' display to disconnected.
                    DisplayConON(False)
                End Try
            End If
        Catch exCon As Exception
            Try
                If Me.SerialPort1.IsOpen Then Me.SerialPort1.Close()
            Catch ioEx As Exception When Err.Number = 57
                ' Trap exception if not close port, Then close port.
                Me.SerialPort1.Close()
            Catch exComm As Exception
                ' The exception that is thrown when an I/O error occurs on the serial port.
                MessageBox.Show(exComm.Message, "Error! Port Close - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                DisplayConON(False)
                ' The connect error is shown after the port cleanup, so its message still appears
                ' even when closing also failed and reported its own error.
                MessageBox.Show(exCon.Message, "Error! - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ShowTssl(exCon.Message)
            End Try
        Finally
            EnableFrm(True)
        End Try
        ' Also reached after Exit Try, because Exit Try still passes through the Finally above.
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
#End Region

#Region "Timer"
    ''' <summary>
    ''' Only signals SendCommandBase's wait loop that the interval passed with no data; the loop
    ''' itself stops waiting. As a Windows Forms timer, the tick runs on the UI thread and reaches
    ''' the busy loop only through its Application.DoEvents call.
    ''' </summary>
    Private Sub tmrTmOut_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTmOut.Tick
        timeOutFlag = True
    End Sub
#End Region

#Region "Send,Read Command"
#Region "tsbWrite_Click"
    ''' <summary>
    ''' Writes the form's values to the module in a fixed chain: SaveFrmControl, then WriteConfig,
    ''' then SaveConfig, then ResetSystem. Each step runs only when the previous one returned True,
    ''' and the first failure stops the chain with its own message.
    ''' </summary>
    Private Sub tsbUsbWr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbUsbWr.Click
        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            EnableFrm(False)
            If MessageBox.Show("Are you sure to write Module ?" _
                               , "Question - " & ProgramName _
                               , MessageBoxButtons.OKCancel, MessageBoxIcon.Question _
                               , MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Cancel Then
                ' Exit Sub inside the Try still runs the Finally, so cancelling restores the form
                ' and the cursor.
                Exit Sub
            Else
                If mduCfg.SaveFrmControl Then

                    If mduCfg.WriteConfig Then
                        If mduCfg.SaveConfig Then
                            If mduCfg.ResetSystem() Then
                                Try
                                    ' The module is rebooting, so the port is closed before the
                                    ' wait.
                                    Me.SerialPort1.Close()
                                Catch ioEx As Exception When Err.Number = 57
                                    ' Trap exception if not close port, Then close port.
                                    Me.SerialPort1.Close()
                                Catch exc As Exception
                                    ShowTssl("Error! Sub tsbReboot_Click : " & exc.Message)
                                    Exit Sub
                                End Try
                                ' Waits five seconds for the restart before marking the UI
                                ' disconnected; the user must connect again to reach the module.
                                Delay(5000, True)
                                DisplayConON(False)
                                MessageBox.Show("Successfully. Write Module.", "Write module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                ShowTssl("Successfully. Write Module.")
                            Else
                                MessageBox.Show("Can not reboot module.", "Save module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                        Else
                            MessageBox.Show("Can not save module.", "Save module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    Else
                        MessageBox.Show("Can not write data.", "Write Module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        ShowTssl("Can not write all data.")
                        Exit Sub
                    End If
                Else
                    MessageBox.Show("Can not save control.", "Write Module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ShowTssl("Can not save control.")
                    Exit Sub
                End If
            End If
        Catch exSend As Exception
            MessageBox.Show("Error! Sub tsbWrite_Click : " & exSend.Message, "Write module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ShowTssl("Error! Sub tsbWrite_Click")
        Finally
            EnableFrm(True)
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try
    End Sub
#End Region

#Region "SendCommand"
    ''' <summary>
    ''' Loads the module configuration into mduCfg and refreshes the controls from it, with the same
    ''' disable-and-restore pattern as the write handler.
    ''' </summary>
    Private Sub tsbUsbRd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbUsbRd.Click
        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            EnableFrm(False)
            If mduCfg.ReadConfig Then
                mduCfg.RefreshControl()
                MessageBox.Show("Read module succeeded.", "Read module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ShowTssl("Read module succeeded.")
            Else
                MessageBox.Show("Not Successfully. Read Config Module", "Read Config Module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ShowTssl("Not Successfully. Read Config Module")
            End If
        Catch exRead As Exception
            MessageBox.Show("Error! Sub tsbRead_Click : " & exRead.Message, "Read module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ShowTssl("Error! Sub tsbRead_Click")
        Finally
            EnableFrm(True)
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Calls SendCommandBase up to TryNum times and stops at the first non-empty reply.
    ''' SendCommandBase returns an empty string on timeout, wrong reply, bad checksum or a closed
    ''' port, so each of these counts as a failed try. With the default of 3, the sequence empty,
    ''' empty, "OK" returns "OK" after three sends, and three empty replies return an empty string.
    ''' </summary>
    Public Function SendCommand(ByVal strType As String, ByVal strOut As String, Optional ByVal intTmOut As Integer = -1, Optional ByVal TryNum As Byte = 3) As String
        ' $01$IWR0017FFF0BE
        ' (1)$01$IWR0017FFF0BE
        ' (2)TmOut = ms
        Dim strSend As String = String.Empty
        Do
            strSend = SendCommandBase(strType, strOut, intTmOut)
            If strSend = String.Empty Then
                TryNum -= 1
            Else
                ' Setting the counter to zero is what ends the loop on success.
                TryNum = 0
            End If
        Loop Until TryNum = 0
        Return strSend
    End Function

    ''' <summary>
    ''' Sends one framed command and returns the parsed reply, or an empty string on any failure.
    ''' Type "R" builds "#01RREG" + strOut. Type "W" builds "#01WREG" + strOut +
    ''' Func.CheckSum(strOut). Any other type sends strOut after "#01"; if that text starts with
    ''' "W", the checksum of its text from the fifth character on is added. For example, "R" with
    ''' "00100004" sends "#01RREG00100004" followed by CR.
    ''' </summary>
    Public Function SendCommandBase(ByVal strType As String, ByVal strOut As String, Optional ByVal intTmOut As Integer = -1) As String
        SendCommandBase = String.Empty
        Dim strAddr As String = "#01"
        Dim strBackupRec As String = ""
        Dim strCmdEnd As String = ""
        Dim strTmp As String = ""
        ' With the port closed nothing is sent, and the function falls through to the status
        ' message with the empty result set above.
        If SerialPort1.IsOpen = True Then
            strCmdEnd = Chr(13)
            If strType = "R" Then
                strOut = strAddr + "RREG" + strOut
            ElseIf strType = "W" Then
                strOut = strAddr + "WREG" + strOut + Func.CheckSum(strOut)
            ElseIf strOut.StartsWith("W") Then
                strOut = strAddr + strOut + Func.CheckSum(Mid(strOut, 5))
            Else
                strOut = strAddr + strOut
            End If

            Try
                ' Drains bytes already waiting in the receive buffer so that stale data is not
                ' taken as part of this reply.
                strTmp = SerialPort1.ReadExisting()
                SerialPort1.Write(strOut + strCmdEnd)

                If strOut.Length > 100 Then
                    strTmp = strOut.Substring(1, 100)
                Else
                    strTmp = strOut
                End If

                ' Each sent frame is logged with a timestamp; the matching ">>" line for the reply
                ' is added in Finally.
                txtRead.Text &= vbNewLine & "(" & Format(Now, "HH:mm:ss:fffffff") & ")  << " & strOut
                ToolStripStatusLabel3.Text = ""
                ' intTmOut picks the wait. -1 uses 3000 ms. 0 sets timeOutFlag at once, so the
                ' read loop is skipped. Any other value is taken as milliseconds.
                If intTmOut = -1 Then
                    tmrTmOut.Interval = 3000
                    timeOutFlag = False
                    tmrTmOut.Enabled = True
                ElseIf intTmOut = 0 Then
                    timeOutFlag = True
                    tmrTmOut.Enabled = False
                Else
                    tmrTmOut.Interval = intTmOut
                    timeOutFlag = False
                    tmrTmOut.Enabled = True
                End If
                ' Polls until a chunk ends with CR or the timer fires. The timer is turned off
                ' while data arrives and back on when a read comes back empty, which restarts its
                ' interval. The timeout therefore measures silence since the last chunk, not the
                ' total reply time. Application.DoEvents keeps the UI responsive and lets the Tick
                ' handler run.
                Do Until timeOutFlag = True
                    strTmp = SerialPort1.ReadExisting()
                    strBackupRec &= strTmp

                    If strTmp = "" Then
                        tmrTmOut.Enabled = True
                    Else
                        tmrTmOut.Enabled = False
                    End If

                    ' Only the latest chunk is tested, so the reply counts as complete when the
                    ' last bytes read end in CR.
                    If strTmp.EndsWith(strCmdEnd) Then Exit Do
                    Application.DoEvents()
                Loop

                tmrTmOut.Enabled = False
                ' A timeout raises error 5000, which the general Catch below turns into an empty
                ' result. intTmOut 0 is exempt because its flag was set on purpose.
                If timeOutFlag AndAlso intTmOut <> 0 Then
                    Err.Raise(5000, , "TimeOut Error")
                    ToolStripStatusLabel3.Text &= "Receive(Time Out or Not Response) "
                Else
                    ' Drops the trailing carriage return from the accumulated reply.
                    strBackupRec = strBackupRec.Substring(0, strBackupRec.Length - 1)
                    If strType = "R" Then
                        ' A read reply must contain "REG>". The data is everything after the first
                        ' ">"; its last two characters are a checksum, which is checked by
                        ' Func.TestCheckSum and then cut off, so only the register data is
                        ' returned.
                        If strBackupRec.IndexOf("REG>", 0) = -1 Then
                            ToolStripStatusLabel3.Text &= "Receive(Data Incorrect) "
                            Err.Raise(5001, , "Data Incorrect")
                        Else
                            strTmp = strBackupRec.Substring(strBackupRec.IndexOf(">", 0) + 1)
                            If Func.TestCheckSum(strTmp) = False Then
                                ToolStripStatusLabel3.Text &= "Receive(CheckSum Incorrect) "
                                Err.Raise(5002, , "Check Sum Fail")
                            Else
                                strTmp = strTmp.Substring(0, strTmp.Length - 2)
                            End If
                        End If
                    ElseIf strType = "W" Then
                        ' A write counts as accepted only if the reply contains "REG>OK". The text
                        ' after the first ">", such as "OK", is returned, and CropSendCommand
                        ' compares it exactly.
                        If strBackupRec.IndexOf("REG>OK", 0) = -1 Then
                            ToolStripStatusLabel3.Text &= "Send(Data Incorrect) "
                            Err.Raise(5001, , "Data Incorrect")
                        End If
                        strTmp = strBackupRec.Substring(strBackupRec.IndexOf(">", 0) + 1)
                    Else
                        ' If the reply has no ">", IndexOf gives -1, the start index becomes 0,
                        ' and the whole received text is returned.
                        strTmp = strBackupRec.Substring(strBackupRec.IndexOf(">", 0) + 1)
                    End If

                    ShowTssl("Recieve>OK")
                End If

            Catch IOexc As Exception When Err.Number = 57
                ' Visual Basic error 57 is the device I/O error. The port is left as it is, and
                ' the user is asked to reopen it.
                ShowTssl("Status Connection : Fail. Please Close Port and Open Port Again. Then Try Again.")
                SendCommandBase = ""
                Exit Function
            Catch exc As Exception
                ' The errors raised above (5000 timeout, 5001 wrong reply, 5002 checksum) all end
                ' here, so callers see only an empty string plus the status text.
                ShowTssl("Error! SendCommand : " & exc.Message)
                SendCommandBase = ""
                Exit Function
            Finally
                Try
                    ' Runs on success and on failure, so the log always shows what was received,
                    ' even a partial reply.
                    txtRead.AppendText(vbNewLine & "(" & Format(Now, "HH:mm:ss:fffffff") & ")  >> " & strBackupRec)
                    Dim intLe As Integer = Len(txtRead.Text)
                    ' Keeps the log bounded: once it passes 65535 characters, only its last 32768
                    ' are kept.
                    If intLe > 65535 Then
                        txtRead.Text = txtRead.Text.Substring(intLe - 32768)
                    End If

                Catch exc As Exception
                    ' If appending or trimming fails, the log is cleared rather than letting the
                    ' error leave the Finally.
                    txtRead.Text = ""
                End Try
            End Try
            ' Reached only on success, because both Catch blocks leave earlier with an empty
            ' string.
            SendCommandBase = strTmp
            Exit Function
        End If
        ShowTssl("Device port not open")
    End Function

#Region "CropSendCommand"
    ''' <summary>
    ''' Splits one register range into commands of at most intCrop registers and sends each through
    ''' SendCommand. strInput starts with a four-hex-digit start address and a four-hex-digit
    ''' register count; in "W" mode they are followed by two hex characters per register. Read mode
    ''' returns all reply data joined in order, and write mode returns "OK" only if every chunk
    ''' answered "OK". A failed chunk returns an empty string and skips the rest, so chunks already
    ''' written stay written.
    ''' </summary>
    Public Function CropSendCommand(ByVal strMode As String, ByVal strInput As String, ByVal intCrop As Integer) As String
        Dim strSend As String = String.Empty
        Dim strCmd As String = String.Empty
        Dim strRe As String = String.Empty
        Dim strBackupRe As String = String.Empty

        Dim strData As String = String.Empty
        Dim intAddStart As Integer = 0
        Dim intAddLen As Integer = 0
        Dim intLoop As Integer = 0
        Dim intRem As Integer = 0

        If strMode = "W" Then
            strData = strInput.Substring(8)
        End If

        ' get StartAdd
        intAddStart = Convert.ToInt32(strInput.Substring(0, 4), 16)
        ' get Address Length
        intAddLen = Convert.ToInt32(strInput.Substring(4, 4), 16)

        ' The data must be exactly twice the register count in characters; for example, a count of
        ' "0003" needs six data characters.
        If strMode = "W" AndAlso strInput.Length - 8 <> intAddLen * 2 Then
            MessageBox.Show("Error! CropSendCommand : Size DataReal isn't math Size DataDefine.")
            Return String.Empty
        End If

        ' An intCrop larger than the range is cut down so that one command covers the whole range.
        ' intCrop and the register count must both be above zero, since the clamped value becomes
        ' the divisor below.
        If intCrop > intAddLen Then
            intCrop = intAddLen
        End If
        ' get Rem Address
        intRem = intAddLen Mod intCrop

        ' The chunk count is the whole quotient plus one for any remainder. Example: start 0000,
        ' count 000A (10), intCrop 4 gives intRem 2 and intLoop 2 + 1 = 3, so the commands are
        ' 00000004, 00040004 and 00080002.
        intLoop = Fix(intAddLen / intCrop)

        If intRem <> 0 Then
            intLoop += 1
        End If

        If strMode = "R" Then
            For X As Integer = 1 To intLoop
                ' Only the last chunk can be shorter, and only when there is a remainder.
                If X = intLoop And intRem <> 0 Then
                    ' Addresses are rebuilt as uppercase hex padded to four digits; a start of
                    ' 0x0010 with intCrop 4 gives "0014" for the second chunk.
                    strRe = SendCommand(strMode, CStr(Hex(intAddStart + intCrop * (X - 1))).ToString.PadLeft(4, "0") & CStr(Hex(intRem)).ToString.PadLeft(4, "0"))
                Else
                    strRe = SendCommand(strMode, CStr(Hex(intAddStart + intCrop * (X - 1))).ToString.PadLeft(4, "0") & CStr(Hex(intCrop)).ToString.PadLeft(4, "0"))
                End If
                If strRe = "" Then
                    Return ""
                End If
                ' Read replies are appended in chunk order, so the result reads as if one command
                ' had covered the whole range.
                strBackupRe &= strRe
            Next
        ElseIf strMode = "W" Then
            For X As Integer = 1 To intLoop
                If X = intLoop And intRem <> 0 Then
                    '0(0)0(1)0(2)0(3)0(4)0(5)0(6)0(7)0(8)0(9)0(10)
                    '0000 00ff 00112233445566778899 00
                    '0000 0003 001122 00 0005 66778899 00
                    'Seperate step
                    strCmd = CStr(Hex(intAddStart + intCrop * (X - 1))).ToString.PadLeft(4, "0") & CStr(Hex(intRem)).ToString.PadLeft(4, "0") & strData.Substring((X - 1) * (intCrop * 2), (intRem * 2))
                    'Write Data 
                    strRe = SendCommand(strMode, strCmd)
                Else
                    ' Each chunk takes intCrop*2 data characters starting at (X-1)*intCrop*2; with
                    ' intCrop 4, the second chunk uses characters 8 to 15 of the data.
                    strCmd = CStr(Hex(intAddStart + intCrop * (X - 1))).ToString.PadLeft(4, "0") & CStr(Hex(intCrop)).ToString.PadLeft(4, "0") & strData.Substring((X - 1) * (intCrop * 2), (intCrop * 2))
                    strRe = SendCommand(strMode, strCmd)
                End If

                ' Any reply other than exactly "OK" aborts the remaining writes.
                If strRe <> "OK" Then
                    Return ""
                End If

                ' Only the latest reply is kept, which is "OK" once every chunk has succeeded.
                strBackupRe = strRe
            Next
        End If

        ' For a mode other than "R" or "W", no command is sent and the empty string is returned.
        CropSendCommand = strBackupRe

    End Function
#End Region

#End Region

#End Region

#Region "Reboot"
    ''' <summary>
    ''' After confirmation, sends ResetSystem, closes the port, waits five seconds and marks the UI
    ''' disconnected, as at the end of a write. The cursor and form are changed before the Try, but
    ''' its Finally still restores them on every exit.
    ''' </summary>
    Private Sub tsbUsbRe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbUsbRe.Click
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        EnableFrm(False)
        Try
            If MessageBox.Show("Are you sure to reboot Module ?" _
                              , "Question - " & ProgramName _
                              , MessageBoxButtons.OKCancel, MessageBoxIcon.Question _
                              , MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            Else
                If mduCfg.ResetSystem Then
                    Try
                        Me.SerialPort1.Close()
                    Catch ioEx As Exception When Err.Number = 57
                        ' Trap exception if not close port, Then close port.
                        Me.SerialPort1.Close()
                    Catch exc As Exception
                        ' A failure to close leaves at once, so the UI is not marked disconnected
                        ' on this path.
                        ShowTssl("Error! Sub tsbReboot_Click : " & exc.Message)
                        Exit Sub
                    End Try
                    Delay(5000, True)
                    MessageBox.Show("Successfully. Reboot Module.", "Reboot Module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ShowTssl("Successfully. Reboot Module.")
                    DisplayConON(False)
                Else
                    MessageBox.Show("Can not reboot module.", "Reboot module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        Catch exReboot As Exception
            MessageBox.Show("Error! Sub tsbReboot_Click : " & exReboot.Message, "Reboot Module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ShowTssl("Error! Sub tsbReboot_Click")
        Finally
            EnableFrm(True)
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

#End Region

#End Region

#Region "Open, Save file config"

    ''' <summary>
    ''' The menu items pass Nothing for sender and e; none of the three toolbar handlers reads them.
    ''' </summary>
    Private Sub tsmiUsbWr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiUsbWr.Click
        tsbUsbWr_Click(Nothing, Nothing)
    End Sub

    Private Sub tsmiUsbRd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiUsbRd.Click
        tsbUsbRd_Click(Nothing, Nothing)
    End Sub

    Private Sub tsmiUsbReboot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiUsbReboot.Click
        tsbUsbRe_Click(Nothing, Nothing)
    End Sub

#End Region

    Private Sub radDlmEn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radDlmEn.CheckedChanged
        ' CheckedChanged also fires when a button is cleared, so acting only when Checked keeps
        ' the two handlers from undoing each other. Enabling delimiters shows their group and
        ' hides the packet panel.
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

#Region "Display"
    ''' <summary>
    ''' Fills the port list from the registry key where Windows lists serial devices. Only entries
    ''' whose value name contains "\Device" are used, and "COM" is removed, so "COM3" is listed as
    ''' "3". When the key exists, Connect and the wizard are enabled and True is returned, even if
    ''' the list is empty; without the key they are disabled and False is returned.
    ''' </summary>
    Public Function RefreshCOMPort() As Boolean
        tspCmbComm.Items.Clear()
        Dim strColl As New Collection
        Dim regScan As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("HARDWARE\\DEVICEMAP\\SERIALCOMM")
        If Not regScan Is Nothing Then
            Dim SerialPortNames() As String = regScan.GetValueNames
            For Each Value As String In SerialPortNames
                If Value.Contains("\Device") Then
                    tspCmbComm.Items.Add(regScan.GetValue(Value).ToString.Replace("COM", ""))
                End If
            Next
            regScan.Close()
            If tspCmbComm.Items.Count > 0 Then
                ' The first port is preselected, so Connect has a port without a user choice.
                tspCmbComm.SelectedIndex = 0
            End If

            tspCmbComm.Enabled = True
            tsbUsbCon.Enabled = True
            tsbWizard.Enabled = True
            Return True
        Else
            tspCmbComm.Enabled = False
            tsbUsbCon.Enabled = False
            tsbWizard.Enabled = False
            Return False
        End If
    End Function
#End Region

#Region "Setup Wizard"

    ''' <summary>
    ''' Guides a network setup in a fixed order: configure a coordinator, then a router that takes
    ''' the coordinator's settings, then reconnect the same coordinator to finish it. After that it
    ''' can save the network to XML and configure any number of repeaters. Each module is reached
    ''' through its own frmConnect dialog, and the port is closed between modules. Cancel in any
    ''' dialog ends the wizard, and the Finally closes the port.
    ''' </summary>
    Private Sub tsbWizard_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles tsbWizard.Click
        Dim result As DialogResult = DialogResult.None
        Try

            ' Connect Coordinator
            Dim mduCooTmp As IMduable = Nothing
            Dim frmConTmp As New frmConnect(gPtcEndian, IMduable.enmMduType.Coordinator, "Please select Coordinator(RC35/RC36) port.")
            result = frmConTmp.ShowDialog()
            If result = DialogResult.Cancel Then
                Exit Sub
            End If

            ' The coordinator configuration read at connect time; its values are copied into the
            ' router and repeaters later.
            mduCooTmp = frmConTmp.GetMduCfg

            Dim frmWizCooTmp As frmWizCoo = Nothing
            Try
                frmWizCooTmp = New frmWizCoo(mduCooTmp)

            Catch exc As Exception
            End Try
            result = frmWizCooTmp.ShowDialog()
            ' The coordinator wizard signals a stop with Abort, while the later dialogs use
            ' Cancel.
            If result = Windows.Forms.DialogResult.Abort Then
                ClosePort()
                Exit Sub
            End If


            ClosePort()

            ' Connect Router
            Dim mduRou As IMduable = Nothing
            Dim frmConRouTmp As New frmConnect(gPtcEndian, IMduable.enmMduType.Router, "Please select Router(RC35/RC36) port.")
            result = frmConRouTmp.ShowDialog()
            If result = DialogResult.Cancel Then
                Exit Sub
            End If

            mduRou = frmConRouTmp.GetMduCfg

            ' The router gets the coordinator's port framing here, and below its packet,
            ' delimiter, strip, PanID and ScanCh values.
            With mduCooTmp.PortCfg
                mduRou.PortCfg.BaudRate = .BaudRate
                mduRou.PortCfg.DataBit = .DataBit
                mduRou.PortCfg.Parity = .Parity
                mduRou.PortCfg.StopBit = .StopBit
            End With

            With mduCooTmp
                'Add Serial config
                'Add Auto config
                mduRou.PacketLength = .PacketLength
                mduRou.CharTmOut = .CharTmOut
                mduRou.DelimiterCtrl = .DelimiterCtrl
                mduRou.DelimiterHex1 = .DelimiterHex1
                mduRou.DelimiterHex2 = .DelimiterHex2
                mduRou.StripCharEnable = .StripCharEnable
                mduRou.LowPanID = .LowPanID
                mduRou.HiPanID = .HiPanID
                mduRou.ScanCh = .ScanCh
                ' The destinations are crossed: the router is pointed at the coordinator's serial
                ' values and the coordinator at the router's. This is why the coordinator has to
                ' be written again later.
                mduRou.LowDesAddr = .LowSerialXBee
                mduRou.HiDesAddr = .HiSerialXBee
                .LowDesAddr = mduRou.LowSerialXBee
                .HiDesAddr = mduRou.HiSerialXBee
            End With

            ' Setup Wizard Router
            Dim frmWizRouTmp As New frmWizRou(mduRou)
            result = frmWizRouTmp.ShowDialog()
            If result = DialogResult.Cancel Then
                ClosePort()
                Exit Sub
            End If

            ClosePort()

            ' Connect Old Coordinator
            Dim mduOldCooTmp As IMduable = Nothing
            ' The coordinator was disconnected for the router step. The connect dialog repeats
            ' until the serial number read back matches the first coordinator, so the new
            ' destination reaches the same device.
            Do
                frmConTmp = New frmConnect(gPtcEndian, IMduable.enmMduType.Coordinator, "Please bring the old Coordinator(RC35/RC36)" & vbCrLf & " setup again.")
                result = frmConTmp.ShowDialog()
                If result = DialogResult.Cancel Then
                    Exit Sub
                End If

                mduOldCooTmp = frmConTmp.GetMduCfg
                If mduCooTmp.SerialNumber <> mduOldCooTmp.SerialNumber Then
                    ClosePort()
                    ShowTssl("SerialNumber isn't correspond.")
                End If
            Loop Until mduCooTmp.SerialNumber = mduOldCooTmp.SerialNumber

            ' Setup Wizard Old Coordinator
            frmWizCooTmp = New frmWizCoo(mduCooTmp)
            ' The wizard reuses mduCooTmp, which now holds the router as its destination. The
            ' identity, packet, serial and network groups are disabled, so only the remaining
            ' settings can be edited.
            With frmWizCooTmp
                .pnlIdentify.Enabled = False
                .gpbPackCtrl.Enabled = False
                .gpbSerial.Enabled = False
                .gpbNetwork.Enabled = False
            End With
            result = frmWizCooTmp.ShowDialog()
            If result = DialogResult.Cancel Then
                Exit Sub
            End If

            ' Save Network config
            result = MessageBox.Show("Do you want to save network config?", "Save Network config - " & ProgramName, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = DialogResult.Yes Then
                sfdNetwork.Filter = "Network Config Files ( *.xml )|*.xml"
                result = sfdNetwork.ShowDialog()
                If result = Windows.Forms.DialogResult.OK Then
                    ' The file is built from the coordinator configuration after both of its
                    ' wizard passes.
                    Dim networkTmp As New clsNetworkCfgFile(mduCooTmp)
                    If networkTmp.SaveFile(sfdNetwork.FileName) Then
                        MessageBox.Show("Save Network File succeed.", "Information - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ShowTssl("Save Network File succeed.")
                    Else
                        MessageBox.Show("Can't save Network File.", "Information - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ShowTssl("Can't save Network File.")
                    End If
                End If
            End If

            ' Connect Repeater
            Dim mduRep As IMduable = Nothing
            result = MessageBox.Show("Do you want to setup Repeater(RP29)?", "Question - " & ProgramName, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            ' Any answer other than No starts the repeater loop.
            If result <> DialogResult.No Then
                Dim frmConRepTmp As frmConnect = Nothing
                Dim frmWizRepTmp As frmWizRep = Nothing
                ' The coordinator's port is closed before the first repeater connects.
                ClosePort()
                Do
                    frmConRepTmp = New frmConnect(gPtcEndian, IMduable.enmMduType.Repeater, "Please select Repeater(RP29) port.")
                    result = frmConRepTmp.ShowDialog()
                    If result = DialogResult.Cancel Then
                        Exit Sub
                    End If
                    ' Each repeater then receives the coordinator's HiPanID, LowPanID and ScanCh
                    ' before its wizard opens.
                    mduRep = frmConRepTmp.GetMduCfg

                    ' Setup Wizard repeater
                    mduRep.HiPanID = mduCooTmp.HiPanID
                    mduRep.LowPanID = mduCooTmp.LowPanID
                    mduRep.ScanCh = mduCooTmp.ScanCh
                    frmWizRepTmp = New frmWizRep(mduRep)
                    result = frmWizRepTmp.ShowDialog()
                    If result = DialogResult.Cancel Then
                        Exit Sub
                    End If


                    result = MessageBox.Show("Do you want to setup another Repeater(RP29)?", "Question - " & ProgramName, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                Loop Until result <> DialogResult.Yes
            End If

            MessageBox.Show("Setup Wizard succeed.", "Setup Wizard - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch exc As Exception
            MessageBox.Show("Error! Sub tsbWizard_Click : " & exc.Message, "Setup Wizard - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Closes the port on every exit, including the Exit Sub paths taken on Cancel.
            ClosePort()
        End Try
        ' Skipped when a dialog's Cancel leaves through Exit Sub, so the status text then stays as
        ' it was.
        ShowTssl("")
    End Sub
#End Region

    ''' <summary>
    ''' Sends the text box as a raw command: the empty type adds only the "#01" prefix, plus a
    ''' checksum when the text starts with "W". The exchange appears in the log.
    ''' </summary>
    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        SendCommand("", txtSend.Text)
    End Sub

    Private Sub txtSend_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSend.KeyPress
        Dim keyCode As Integer = Asc(e.KeyChar)
        ' Enter sends only while connected, that is, while the connect button reads "Disconnect".
        If keyCode = 13 AndAlso tsbUsbCon.Text <> "Connect" AndAlso tsbUsbCon.Text = "Disconnect" Then
            btnSend_Click(Nothing, Nothing)
        End If
    End Sub

End Class
