''' <summary>
''' Jobs 6 and 7: the Setup Wizard with a coordinator, a router and a repeater, and File > Open
''' Network File, through the default frmMain and the dialogs as the wizard opens them.
''' </summary>
Public Class WizardTests
    ''' <summary>Connects in the next frmConnect, trying each port in turn.</summary>
    Private Shared Sub Connect(ByVal ParamArray ports As String())
        ' The step runs on the next unscripted dialog Ui.Answer finds; every port is tried within
        ' it, so after a refused port (its warning box answered OK) the next port is clicked.
        Ui.Steps.Enqueue(Sub(f)
                             Dim connectForm As frmConnect = CType(f, frmConnect)
                             For Each port As String In ports
                                 connectForm.cmbComm.Text = port
                                 connectForm.btnConnect.PerformClick()
                             Next
                         End Sub)
    End Sub

    Private Shared Sub ClickNext()
        ' Single throws unless exactly one btnNext exists, nested ones included; Ui.Answer then
        ' notes the error and cancels the dialog.
        Ui.Steps.Enqueue(Sub(f) CType(f.Controls.Find("btnNext", True).Single(), Button).PerformClick())
    End Sub

    ''' <summary>
    ''' Picks force transmit after character timeout, as a user who changes their mind does, and
    ''' sets a force-transmit timeout of 3000 ms.
    ''' </summary>
    Private Shared Sub ForceTransmit(ByVal character As RadioButton, ByVal force As RadioButton, ByVal timeout As NumericUpDown)
        ' Force ends checked after switching away and back, so change handlers run in both
        ' directions.
        force.Checked = True
        character.Checked = True
        force.Checked = True
        timeout.Value = 3000
    End Sub

    ''' <summary>Network values of the module on the port, read by connecting it.</summary>
    Private Shared Function Network(ByVal port As String) As String()
        ' The same toolbar button connects here and disconnects at the end, freeing the form for
        ' the next port.
        Ui.Connect(port)
        Dim values As String() = Ui.Get(Function() {Hex(Main.mduCfg.LowPanID), Main.mduCfg.ScanCh.ToString(), Hex(Main.mduCfg.LowDesAddr), Main.mduCfg.CharTmOut.ToString()})
        Ui.Run(Sub() Main.tsbUsbCon.PerformClick())
        Return values
    End Function

    <Fact>
    Public Sub WizardSetsUpTheNetworkAndItsFileOpensAgain()
        ' The wizard saves the network here, and the end of the test opens it again.
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "network-wizard.xml")
        ' COM6 is a second coordinator, with another model and version, that the wizard must
        ' refuse and leave unchanged.
        Using coordinator As New StandIn("COM7", "RC35", "V2.0", "coordinator", "0007"),
              router As New StandIn("COM8", "RC35", "V2.0", "router", "0008"),
              repeater As New StandIn("COM9", "RP29", "V2.0", "repeater", "0009"),
              other As New StandIn("COM6", "RC36", "V1.0", "coordinator", "0006")
            ' Start clears Steps and Answers, so all scripting follows it.
            Ui.Start("release")
            ' Steps are taken in the order dialogs appear, so this queue follows the wizard:
            ' coordinator, router, refused coordinator, the first coordinator again, save dialog,
            ' repeater.
            Connect("7")
            Ui.Steps.Enqueue(Sub(f)
                                 Dim wizard As frmWizCoo = CType(f, frmWizCoo)
                                 ' Read back through Hex as "2345".
                                 wizard.nudLowPanID.Value = &H2345
                                 wizard.nudScanCh.Value = 6
                                 ForceTransmit(wizard.rdoChartmo, wizard.rdoFrctmo, wizard.nudChrTmout)
                                 wizard.btnNext.PerformClick()
                             End Sub)
            Connect("8")
            Ui.Steps.Enqueue(Sub(f)
                                 Dim wizard As frmWizRou = CType(f, frmWizRou)
                                 ForceTransmit(wizard.rdoChartmo, wizard.rdoFrctmo, wizard.nudChrTmout)
                                 wizard.btnNext.PerformClick()
                             End Sub)
            ' Another coordinator is refused until the first one is brought again.
            Connect("6")
            ' The refusal brings up frmConnect again, which takes this step.
            Connect("7")
            ClickNext()
            Ui.Steps.Enqueue(Sub(f) Ui.ChooseFile(f, file))
            Connect("9")
            ClickNext()
            ' Without it, the Yes/No box would get Yes and the wizard would ask for another
            ' repeater.
            Ui.Answers("Do you want to setup another Repeater(RP29)?") = DialogResult.No
            ' Run returns only after the click and every modal dialog it opens, so all steps must
            ' be queued before it.
            Ui.Run(Sub() Main.tsbWizard.PerformClick())
            Assert.Equal("Setup Wizard - Zaldedor WirelessSerial Utility: Setup Wizard succeed.", Ui.Boxes.Last())
            Assert.Contains("Information - Zaldedor WirelessSerial Utility: Save Network File succeed.", Ui.Boxes)
            ' "30303038" is the ASCII hex of the router's serial "0008"; at 271 the router holds
            ' "0007", so each points at the other.
            Assert.Equal({"2345", "6", "30303038", "3000"}, Network("7"))
            Assert.Equal({"2345", "6", "30303037", "3000"}, Network("8"))
            ' Only PAN ID and channel are checked for the repeater.
            Assert.Equal({"2345", "6"}, Network("9").Take(2))
            ' The refused coordinator keeps values the wizard never wrote.
            Assert.Equal({"1", "1", "0", "3.5"}, Network("6"))

            ' Opened file values land in the form's controls, checked at 279, not in the module.
            Ui.Connect("6")
            Ui.Steps.Enqueue(Sub(f) Ui.ChooseFile(f, file))
            Ui.Run(Sub() Main.tsmiOpenNtwFile.PerformClick())
            Assert.Equal("Information - Zaldedor WirelessSerial Utility: Open Network File succeed.", Ui.Boxes.Last())
            Assert.Equal({"2345", "6"}, Ui.Get(Function() {Hex(Main.nudLowPanID.Value), Main.cmbScanCh.Text}))
        End Using
    End Sub

    ''' <summary>
    ''' A module of the wrong kind for a step is refused: frmConnect refuses another model, the
    ''' wizard's form another role.
    ''' </summary>
    <Fact>
    Public Sub WizardRefusesModulesOfTheWrongKind()
        Using repeater As New StandIn("COM9", "RP29", "V2.0", "repeater", "0009"),
              router As New StandIn("COM8", "RC35", "V2.0", "router", "0008")
            Ui.Start("release")
            ' One step serves two dialogs: RP29 is refused, then RC35 is accepted. Later dialogs
            ' have no step, so they are cancelled and recorded by name in Boxes.
            Connect("9", "8")
            Ui.Run(Sub() Main.tsbWizard.PerformClick())
            Assert.Equal({"Warning! - Zaldedor WirelessSerial Utility: Module is not RC35/RC36.", "frmWizCoo",
                          "Warning! - Zaldedor WirelessSerial Utility: This module isn't Coordinator.",
                          "frmConnect"}, Ui.Boxes)
            ' Cancelling both dialogs leaves the serial port closed.
            Assert.False(Ui.Get(Function() Main.SerialPort1.IsOpen))
        End Using
    End Sub

    ''' <summary>Files that are not network files are refused with the code's message.</summary>
    <Fact>
    Public Sub OpenNetworkFileRefusesOtherFiles()
        ' Keys are file contents, values the expected start of the first box; for "not xml" the
        ' message goes on with text that is not matched.
        Dim files As New Dictionary(Of String, String) From {
            {"<ZALDEDOR><HeaderFile><Model>RC35,RC36,RP29</Model><FileType>InitialFile</FileType></HeaderFile></ZALDEDOR>", "Warning - Zaldedor WirelessSerial Utility: This file isn't FileConfig."},
            {"<ZALDEDOR><HeaderFile><Model>RC35</Model><FileType>NetworkXbeeConfig</FileType></HeaderFile></ZALDEDOR>", "Warning - Zaldedor WirelessSerial Utility: This file isn't compatible with RC35,RC36,RP29."},
            {"not xml", "Warning - Zaldedor WirelessSerial Utility: Invalid XML File: "}}
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "network-other.xml")
        Using coordinator As New StandIn("COM7", "RC35", "V2.0", "coordinator", "0007")
            Ui.Start("release")
            Ui.Connect("7")
            For Each item As KeyValuePair(Of String, String) In files
                IO.File.WriteAllText(file, item.Key)
                ' Clearing per file makes First and Last refer to this attempt only.
                Ui.Boxes.Clear()
                Ui.Steps.Enqueue(Sub(f) Ui.ChooseFile(f, file))
                Ui.Run(Sub() Main.tsmiOpenNtwFile.PerformClick())
                Assert.StartsWith(item.Value, Ui.Boxes.First())
                ' Every refusal ends with this same error box.
                Assert.Equal("Error - Zaldedor WirelessSerial Utility: Can't open Network File", Ui.Boxes.Last())
            Next
        End Using
    End Sub
End Class
