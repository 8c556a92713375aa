''' <summary>
''' Jobs 2 to 5, 12 and 14 through the default frmMain, its toolbar and menus, against module
''' stand-ins.
''' </summary>
Public Class ModuleTests
    ''' <summary>
    ''' Ui.Boxes records each message box as its caption, a colon and its text.
    ''' </summary>
    Private Const Succeeded As String = "Connect module - Zaldedor WirelessSerial Utility: Connect module succeeded."

    ''' <summary>A model and version of each module class, each model in its own byte order.</summary>
    Private Shared ReadOnly Models As String()() = {({"RC35", "V1.0"}), ({"RC35", "V2.1"}), ({"RC36", "V1.2"}), ({"RC36", "V2.0"}), ({"RP29", "V1.0"}), ({"RP29", "V2.0"})}

    ''' <summary>A stand-in of the model on COM7: RP29 as a repeater, the others as routers.</summary>
    Private Shared Function StandInOf(ByVal pair As String()) As StandIn
        ' The last argument is the serial number the module reports; About shows it later as
        ' "0007".
        Return New StandIn("COM7", pair(0), pair(1), If(pair(0) = "RP29", "repeater", "router"), "0007")
    End Function

    Private Shared Function Connected() As Boolean
        ' Both the caption and the open port must agree, so a caption left at "Disconnect" after
        ' the port has closed does not count as connected.
        Return Ui.Get(Function() Main.tsbUsbCon.Text = "Disconnect" AndAlso Main.SerialPort1.IsOpen)
    End Function

    <Fact>
    Public Sub ConnectPicksTheClassOfEachModelAndVersionAndDisconnects()
        ' Each pair gets a new module on COM7 and a new Ui.Start, so no state carries over from
        ' the previous model.
        For Each pair As String() In Models
            Using module7 As StandIn = StandInOf(pair)
                Ui.Start("release")
                Ui.Connect("7")
                Assert.Equal({Succeeded}, Ui.Boxes)
                Assert.True(Connected())
                ' The class comes from the model and the major version only: RC35 with V2.1 gives
                ' "V2", lowercased to "v2", so the expected class is clsMduRC35v2_0.
                Assert.Equal("clsMdu" & pair(0) & pair(1).Substring(0, 2).ToLower() & "_0", Ui.Get(Function() Main.mduCfg.GetType().Name))
                ' After connecting, the model label, name, both serial halves, scan channel and
                ' the Module menu are all filled from what the module returned.
                Assert.Equal({pair(0), "Module 0007", "13A200", "30303037", "1", "True"},
                             Ui.Get(Function() {Main.lblModel.Text, Main.txtMduName.Text, Hex(Main.nudHiSerialXBee.Value), Hex(Main.nudLowSerialXBee.Value), Main.cmbScanCh.Text, Main.tsmiModule.Available.ToString()}))
                ' Clicking the same button while connected disconnects: the port closes and the
                ' caption goes back to "Connect".
                Ui.Run(Sub() Main.tsbUsbCon.PerformClick())
                Assert.False(Ui.Get(Function() Main.SerialPort1.IsOpen))
                Assert.Equal("Connect", Ui.Get(Function() Main.tsbUsbCon.Text))
            End Using
        Next
    End Sub

    ''' <summary>
    ''' What the code checks when connecting: no reply, an unsupported version, an unknown model.
    ''' Each leaves the port closed.
    ''' </summary>
    <Fact>
    Public Sub ConnectRefusesSilentUnsupportedAndUnknownModules()
        ' Each key is the one message box expected, and its value is the model and version the
        ' module reports.
        Dim cases As New Dictionary(Of String, String()) From {
            {"Error! - Zaldedor WirelessSerial Utility: Module can't read identifier.", {"RC35", "V2.0"}},
            {"Warning! - Zaldedor WirelessSerial Utility: This program isn't support module version V3.0.", {"RC35", "V3.0"}},
            {"Warning! - Zaldedor WirelessSerial Utility: Module is not RC35/RC36/RP29.", {"XB24", "V2.0"}}}
        For Each item As KeyValuePair(Of String, String()) In cases
            Using module7 As New StandIn("COM7", item.Value(0), item.Value(1), "coordinator", "0001")
                Ui.Start("release")
                ' Only the RC35 V2.0 case is paused, so that module stays silent; the other two
                ' reply, but with a version or model the code refuses. The pause is set before
                ' Connect.
                module7.Pause(item.Value(0) = "RC35" AndAlso item.Value(1) = "V2.0")
                Ui.Connect("7")
                Assert.Equal({item.Key}, Ui.Boxes)
                Assert.False(Ui.Get(Function() Main.SerialPort1.IsOpen))
                Assert.Equal("Connect", Ui.Get(Function() Main.tsbUsbCon.Text))
            End Using
        Next
    End Sub

    ''' <summary>
    ''' Read shows the module again, also a force-transmit timeout above 100 read after the
    ''' character-timeout mode (the modes and the timeout set through the debug console).
    ''' </summary>
    <Fact>
    Public Sub ReadShowsTheModuleAgain()
        Using module7 As New StandIn("COM7", "RC35", "V2.0", "router", "0007")
            ' Started in debug mode, as the other debug-console test is, because the Debug tab and
            ' txtSend are used below.
            Ui.Start("debug")
            Ui.Connect("7")
            Ui.Run(Sub()
                       Main.nudLowPanID.Value = 99
                       Main.tsmiUsbRd.PerformClick()
                   End Sub)
            ' Read replaces the 99 typed into the form with the module's own value.
            Assert.Equal(1D, Ui.Get(Function() Main.nudLowPanID.Value))
            Assert.Equal("Read module - Zaldedor WirelessSerial Utility: Read module succeeded.", Ui.Boxes.Last())
            ' This is the force-transmit timeout of 3000, encoded as a little-endian Single like
            ' the module's registers.
            Dim timeout As String = Func.SngToHex(3000, Func.DATA_ENDIAN.__L_ENDIAN)
            Ui.Run(Sub() Main.tbcCfg.SelectedTab = Main.tbpDebug)
            ' The first command writes the timeout, and the next three switch the timing mode.
            ' Each one is followed by a Read. During the middle step the module is in
            ' character-timeout mode, where chk_changed caps nudChrTmout at 100.
            For Each raw As String In {"WREG00400004" & timeout, "WREG003A000101", "WREG003A000100", "WREG003A000101"}
                Ui.Run(Sub()
                           Main.txtSend.Text = raw
                           Main.btnSend.PerformClick()
                           Main.tsmiUsbRd.PerformClick()
                       End Sub)
            Next
            ' After the last Read the mode is back to force-transmit, and the timeout must be the
            ' full 3000, not the 100 it was capped to.
            Assert.Equal({"_FRC_TMO", "3000"}, Ui.Get(Function() {Main.mduCfg.PortCfg.SerTimmingMode.ToString(), Main.nudChrTmout.Value.ToString()}))
        End Using
    End Sub

    ''' <summary>
    ''' Write sends the form, saves and resets the module, waits for its reboot and disconnects;
    ''' the values come back on the next connect, in each model's byte order and with all 32 bits
    ''' of the destination.
    ''' </summary>
    <Fact>
    Public Sub WriteReachesTheModuleAndComesBack()
        For Each pair As String() In Models
            Using module7 As StandIn = StandInOf(pair)
                Ui.Start("release")
                Ui.Connect("7")
                Ui.Run(Sub()
                           ' Each model gets the same three values, written in its own byte order.
                           Main.nudLowPanID.Value = &H1234
                           Main.cmbScanCh.Text = "5"
                           ' &H80000001 has the top bit set, so this checks that the high bit of
                           ' the destination survives the round trip.
                           Main.nudLowDesAddr.Value = &H80000001L
                           Main.tsbUsbWr.PerformClick()
                       End Sub)
                Assert.Equal("Write module - Zaldedor WirelessSerial Utility: Successfully. Write Module.", Ui.Boxes.Last())
                ' Write leaves the program disconnected, so a second Connect is needed to read the
                ' values back.
                Assert.False(Connected())
                ' The boxes are cleared so the next check sees only the message from the
                ' reconnect.
                Ui.Boxes.Clear()
                Ui.Connect("7")
                Assert.Equal({Succeeded}, Ui.Boxes)
                Assert.Equal({"1234", "5", "80000001", "64"},
                             Ui.Get(Function() {Hex(Main.nudLowPanID.Value), Main.cmbScanCh.Text, Hex(Main.nudLowDesAddr.Value), Main.mduCfg.PacketLength.ToString()}))
            End Using
        Next
    End Sub

    <Fact>
    Public Sub RebootResetsTheModuleAndDisconnects()
        Using module7 As New StandIn("COM7", "RC35", "V1.0", "coordinator", "0007")
            Ui.Start("release")
            Ui.Connect("7")
            ' Reboot, like Write, ends with the port closed.
            Ui.Run(Sub() Main.tsmiUsbReboot.PerformClick())
            Assert.Equal("Reboot Module - Zaldedor WirelessSerial Utility: Successfully. Reboot Module.", Ui.Boxes.Last())
            Assert.False(Connected())
        End Using
    End Sub

    <Fact>
    Public Sub DebugConsoleSendsLogsAndClears()
        Using module7 As New StandIn("COM7", "RC35", "V2.0", "coordinator", "0007")
            Ui.Start("debug")
            Ui.Connect("7")
            Dim log As String = Ui.Get(Function()
                                           Main.tbcCfg.SelectedTab = Main.tbpDebug
                                           Main.txtRead.Clear()
                                           Main.txtSend.Text = "RREG00000004"
                                           Main.btnSend.PerformClick()
                                           Return Main.txtRead.Text
                                       End Function)
            ' Sent lines are logged with "<< " and the "#01" prefix added; replies are logged with
            ' ">> ".
            Assert.Contains("<< #01RREG00000004", log)
            ' The expected checksum is computed with Func.CheckSum rather than written out.
            Assert.Contains(">> REG>52433335" & Func.CheckSum("52433335"), log)
            ' Short raw texts are sent too, a lone "W" with the checksum of nothing.
            For Each sent As String() In {({"", "#01"}), ({"W", "#01W00"})}
                ' Lines are returned so that each logged line can be matched on its ending.
                Dim lines As String() = Ui.Get(Function()
                                                   Main.txtSend.Text = sent(0)
                                                   Main.btnSend.PerformClick()
                                                   Return Main.txtRead.Lines
                                               End Function)
                Assert.Contains(lines, Function(line) line.EndsWith("<< " & sent(1)))
            Next
            ' Clear empties the whole log, which btnClear_Click does by setting the text to empty.
            Assert.Equal("", Ui.Get(Function()
                                        Main.btnClear.PerformClick()
                                        Return Main.txtRead.Text
                                    End Function))
        End Using
    End Sub

    ''' <summary>
    ''' Help > About shows the module's version and serial number; Write Serial writes a new one,
    ''' which the module keeps.
    ''' </summary>
    <Fact>
    Public Sub AboutShowsAndWritesTheSerialNumber()
        ' The module reports V1.1, and About must show that exact string, not the v1_0 class it
        ' maps to.
        Using module7 As New StandIn("COM7", "RC36", "V1.1", "router", "0007")
            Ui.Start("release")
            Ui.Connect("7")
            Dim shown As String() = Nothing
            ' A queued step receives the next dialog the click below opens, so it must be queued
            ' before that click.
            Ui.Steps.Enqueue(Sub(f)
                                 Dim about As frmAbout = CType(f, frmAbout)
                                 shown = {about.lblMduVer.Text, about.txtSerial.Text}
                                 about.txtSerial.Text = "0042"
                                 about.btnWrSerial.PerformClick()
                                 ' Closing the dialog lets its ShowDialog return, so Ui.Run can
                                 ' finish.
                                 about.Close()
                             End Sub)
            Ui.Run(Sub() Main.tsmiAbout.PerformClick())
            Assert.Equal({"V1.1", "0007"}, shown)
            ' The message asks for a reboot; here a disconnect and reconnect are enough to read
            ' the new serial back.
            Assert.Equal("Write Serial - Zaldedor WirelessSerial Utility: Successfully. Write Serial. Please reboot module.", Ui.Boxes.Last())
            Ui.Run(Sub() Main.tsbUsbCon.PerformClick())
            Ui.Connect("7")
            Assert.Equal("0042", Ui.Get(Function() Main.mduCfg.SerialNumber))
        End Using
    End Sub
End Class
