' Handles the main window's lifecycle, its status-bar messages, a blocking delay and connecting to
' a wireless serial module over a COM port. On load, frmMain_Load sets up the controls, picks the
' protocol byte order from the host and prepares a default module configuration. OpenPort opens
' the port at 9600 8N1, reads an identifier from the module and replaces mduCfg with the class
' that matches the model and version. DisplayConON switches the controls between the connected and
' disconnected states. FormClosing asks for confirmation, closes the port and saves the initial
' file. Delay blocks its caller by pumping messages until tmrDelayConnect's Tick sets the Tag flag
' to "False".
Imports System.IO
Imports System.IO.Ports
Imports System.Threading

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts at -1 so that the first tmrDispDelay tick raises it to 0, which matches the progress
    ''' bar's starting value.
    ''' </summary>
    Private intTmrDispDelayNow As Integer = -1
    Private InitialFileHelp As String = "WirelessSerial-Utility_Document.pdf"

    Private frmAbout1 As frmAbout = New frmAbout()

    ''' <summary>
    ''' Default configuration used before any module is connected. OpenPort replaces it with a
    ''' model-specific class.
    ''' </summary>
    Public mduCfg As IMduable = New clsMduRC35v2_0(Func.DATA_ENDIAN.__L_ENDIAN)
    Private m_InitialFile As clsInitialFile = New clsInitialFile()
    Private m_RunningMode As String = "release"
    Private bModeCtrl As Boolean = False

    ''' <summary>
    ''' Each entry's index is the channel byte that conv_to_ch returns. "AUTO" maps to 0, and "1" to
    ''' "14" map to themselves.
    ''' </summary>
    Private ReadOnly __SCANCH As String() = New String() _
          {"AUTO", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", _
           "11", "12", "13", "14"}

    Public Property RunningMode() As String
        Get
            Return m_RunningMode
        End Get
        Set(ByVal value As String)
            ' Only "release" or "debug" (in any case) is accepted and stored in lower case. Any
            ' other value shows an error and leaves the mode unchanged. The mode is read only in
            ' frmMain_Load, so a change made after loading does not restore or remove the debug
            ' tab.
            Select Case value.ToLower()
                Case "release", "debug"
                    m_RunningMode = value.ToLower()
                Case Else
                    MessageBox.Show("Error! Property RunningMode : Value Out Of Range", _
                                    "Error! - " & ProgramName, _
                                    MessageBoxButtons.OK)
            End Select
        End Set
    End Property

    Public Sub ShowTssl(ByVal strDisplay As String)
        ' Turning the timer off and on restarts its count, so each new message stays visible for a
        ' full interval before tmrClr_Tick clears it.
        tmrClr.Enabled = False
        ToolStripStatusLabel3.Text = strDisplay
        tmrClr.Enabled = True
    End Sub
    ' ======================================================
    '   輸入:intTimeDelay_mS =  設定Delay.時間
    '       , Boolean = 是否要Disp Progressbar
    ' ======================================================
    Public Sub Delay(ByVal intTimeDelay_mS As Integer, Optional ByVal bolDispOn As Boolean = False)
        ' The caller is held in a DoEvents loop until tmrDelayConnect ticks once, so other UI
        ' events, including re-entrant clicks, can run during the wait. The Tag string
        ' "True"/"False" acts as the completion flag.
        tmrDelayConnect.Interval = intTimeDelay_mS
        tmrDelayConnect.Tag = "True"
        tmrDelayConnect.Enabled = True
        If bolDispOn Then
            ' VB's "/" divides as floating point and the result is rounded when stored in the
            ' Integer Maximum. For example, 2500 ms gives 2.5, which rounds to 2, while 3500 ms
            ' gives 3.5, which rounds to 4.
            tspb1.Maximum = intTimeDelay_mS / 1000
            tspb1.Value = 0
            intTmrDispDelayNow = -1

            tspb1.Visible = True
            tmrDispDelay.Enabled = True
        End If
        Do Until tmrDelayConnect.Tag = "False"
            Application.DoEvents()
        Loop
        tmrDispDelay.Enabled = False
        tspb1.Visible = False
        tspb1.Value = 0
    End Sub

    Private Sub tsmiExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns the text's index in __SCANCH, so "7" gives 7. Text that does not match any entry
    ''' also returns 0, which cannot be told apart from "AUTO".
    ''' </summary>
    Public Function conv_to_ch(ByVal str As String) As Byte
        For i As UInt16 = 0 To __SCANCH.Length - 1
            If str = __SCANCH(i) Then
                Return CByte(i)
            End If
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Resets the configuration controls to their defaults. It runs at load and again from
    ''' DisplayConON(False) on every disconnect.
    ''' </summary>
    Private Sub Init_UI()
        Dim intChLen As Integer = __SCANCH.Length
        Dim intCnt As Integer = 0

        Me.tsmiRouterNumber.Enabled = False

        Me.cmbScanCh.Items.Clear()
        For intCnt = 0 To intChLen - 1
            Me.cmbScanCh.Items.Add(__SCANCH(intCnt))
        Next
        Me.cmbScanCh.SelectedIndex = 0

        Me.lblModel.Text = "---"
        Me.txtMduName.Text = "---"

        ' This overrides the earlier index 0, so the combo box ends up showing channel "1", not
        ' "AUTO".
        Me.cmbScanCh.SelectedIndex = 1
        Me.nudLowPanID.Value = 1
        Me.nudHiDesAddr.Value = 0
        Me.nudLowDesAddr.Value = 0
        Me.nudHiSerialXBee.Value = 0
        Me.nudLowSerialXBee.Value = 0

        tsmiSerialType.Visible = False

        tsmiRouterNumber.Visible = False
    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = ProgramName
        Init_UI()

        ' gPtcEndian is passed only to the V1 module classes in OpenPort. The V2 classes are
        ' always built little-endian.
        If BitConverter.IsLittleEndian Then
            gPtcEndian = Func.DATA_ENDIAN.__L_ENDIAN
        Else
            gPtcEndian = Func.DATA_ENDIAN.__B_ENDIAN
        End If

        RefreshCOMPort()
        ' The combo box shows only the port number. OpenPort puts the "COM" prefix back.
        tspCmbComm.Text = SerialPort1.PortName.Replace("COM", "")

        ' Placeholder values are assigned before RefreshControl is called on this default
        ' configuration.
        mduCfg.ModelName = "..."
        mduCfg.DelimiterCtrl = IMduable.enmDelimiterCtrl.NotUse
        mduCfg.DelimiterHex1 = &HD
        mduCfg.DelimiterHex2 = &HA
        mduCfg.PacketLength = 64
        mduCfg.StripCharEnable = IMduable.enmEnable.Enable

        mduCfg.RefreshControl()

        m_InitialFile.OpenFile()

        Select Case m_RunningMode
            Case "release"
                ' In release mode the debug tab is removed for the whole session, because this is
                ' the only place the mode is applied.
                tbcCfg.TabPages.RemoveByKey("tbpDebug")
            Case "debug"
        End Select

        nudPakLen.Maximum = 1500

        ' The configuration tabs stay disabled until DisplayConON(True) enables them after a
        ' connection.
        tbcCfg.Enabled = False

        rdoChartmo.Checked = True
    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' No is the default button, so pressing Enter cancels the close.
        If MessageBox.Show("Do you want to exit?", "Close Program - " & ProgramName, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            e.Cancel = True
        Else
            Try
                If SerialPort1.IsOpen Then
                    SerialPort1.Close()
                End If
            Catch ex As Exception When Err.Number = 57
                Try
                    If SerialPort1.IsOpen Then
                        SerialPort1.Close()
                    End If
                Catch ex2 As Exception
                    ShowTssl("Error! Sub frmMain_FormClosing : " & ex2.Message)
                End Try
            Catch ex As Exception
                ShowTssl("Error! Sub frmMain_FormClosing : " & ex.Message)
            Finally
                ' SaveFile runs whether or not the port closed cleanly, and before End terminates
                ' the application.
                m_InitialFile.SaveFile()
            End Try

            End
        End If
    End Sub

    Private Sub tsmiViewHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiViewHelp.Click
        Try
            Dim pro1 As Process = New Process
            ' The help file is expected in a Help folder next to the executable. Any failure to
            ' start it produces the same generic message.
            pro1.StartInfo.FileName = GetAppPath() & "\Help\" & InitialFileHelp
            pro1.Start()
        Catch ex As Exception
            MessageBox.Show("Can't open Help File.", ProgramName & " - Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Public Shared Function GetAppPath() As String
        Return Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
    End Function

    Private Sub tmrClr_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrClr.Tick
        ToolStripStatusLabel3.Text = ""
        tmrClr.Enabled = False
    End Sub

    Private Sub tmrDelayConnect_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrDelayConnect.Tick
        tmrDelayConnect.Tag = "False"
        tmrDelayConnect.Enabled = False
    End Sub

    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Both status labels are resized from the form width, with fixed margins of 14 and 148
        ' pixels.
        ToolStripStatusLabel2.Size = New Drawing.Size(Me.Size.Width - 14, 22)
        ToolStripStatusLabel3.Size = New Drawing.Size(Me.Size.Width - 148, 17)
    End Sub

    Private Sub tmrDispDelay_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrDispDelay.Tick

        intTmrDispDelayNow += 1
        ' The counter is compared with the unrounded delay in seconds, so it stops advancing at
        ' floor(delay). For 2500 ms the values 0, 1 and 2 are set, which never exceeds the rounded
        ' Maximum of 2.
        If intTmrDispDelayNow <= (tmrDelayConnect.Interval / 1000#) Then
            ToolStripStatusLabel3.Text = "Module is rebootting. Please wait ."
            tspb1.Value = intTmrDispDelayNow
        End If
    End Sub

    Private Sub tsmiAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiAbout.Click
        frmAbout1.ShowDialog()
    End Sub

    Public Sub New()
        ' 此為設計工具所需的呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 的呼叫之後加入任何初始設定。

    End Sub

    ''' <summary>
    ''' Enables or disables the menu, the toolbar and the main panel together.
    ''' </summary>
    Private Sub EnableFrm(ByVal bolEnable As Boolean)
        If bolEnable = False Then
            Me.msp1.Enabled = False
            Me.tspTool.Enabled = False
            Me.pnlBase.Enabled = False
        Else
            Me.pnlBase.Enabled = True
            Me.msp1.Enabled = True
            Me.tspTool.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' True enables the read, write, reboot and configuration controls and locks the COM port
    ''' choice. False reverses this and resets the fields through Init_UI, which also disables
    ''' tsmiRouterNumber.
    ''' </summary>
    Public Sub DisplayConON(ByVal bolStatus As Boolean)
        If bolStatus = True Then
            tsbUsbCon.Text = "Disconnect"
            tsbUsbWr.Enabled = True
            tsbUsbRd.Enabled = True
            tsmiUsbWr.Enabled = True
            tsbUsbRe.Enabled = True
            tsbUsbCon.Image = My.Resources.PngCon
            tsmiUsbRd.Enabled = True
            tsmiUsbReboot.Enabled = True

            tsbWizard.Enabled = False
            btnSend.Enabled = True

            tsmiOpenNtwFile.Enabled = True

            tspCmbComm.Enabled = False

            tbcCfg.Enabled = True

            tsmiserbufCtrl.Enabled = True

            tsmiRouterNumber.Enabled = True
        ElseIf bolStatus = False Then
            tsbUsbCon.Text = "Connect"
            tsbUsbWr.Enabled = False
            tsbUsbRd.Enabled = False
            tsmiUsbWr.Enabled = False
            tsbUsbRe.Enabled = False
            tsbUsbCon.Image = My.Resources.PngDiscon
            tsmiUsbRd.Enabled = False
            tsmiUsbReboot.Enabled = False

            tsbWizard.Enabled = True
            btnSend.Enabled = False

            tsmiOpenNtwFile.Enabled = False

            tspCmbComm.Enabled = True

            tbcCfg.Enabled = False

            tsmiserbufCtrl.Enabled = False

            Call Init_UI()
        End If

        ' This runs on every call, so it overrides OpenPort's hiding of tsmiserbufCtrl whenever
        ' DisplayConON is called after a connection.
        tsmiserbufCtrl.Visible = True
    End Sub

    Public Sub ClosePort()
        Try
            If SerialPort1.IsOpen Then
                SerialPort1.Close()
            End If
        Catch ex As Exception When Err.Number = 57
            SerialPort1.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, _
                            "Error! Port Close - " & ProgramName, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' RTS is cleared in Finally, so it is dropped even when closing the port fails.
            SerialPort1.RtsEnable = False
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only after the port is open, the module's identifier has been read and its
    ''' version is supported. Every failure path after opening calls ClosePort before returning
    ''' False.
    ''' </summary>
    Private Function OpenPort() As Boolean
        Const intBaud As Integer = 9600
        Try
            SerialPort1.PortName = "COM" & tspCmbComm.Text
            SerialPort1.BaudRate = intBaud
            SerialPort1.DataBits = 8
            SerialPort1.Parity = Parity.None
            SerialPort1.StopBits = StopBits.One

            Try
                SerialPort1.Open()
            Catch ex As Exception
                ShowTssl("Can't Open Port.")
                Return False
            End Try

            Dim strTmpReadData As String = ""
            ' An empty reply is treated as "no module answered".
            strTmpReadData = SendCommand("R", "0000001C", -1, 3)

            If strTmpReadData = "" Then
                MessageBox.Show("Module can't read identifier.", _
                                "Error! - " & ProgramName, _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                ClosePort()
                Return False
            End If

            ' The model name and the version are taken from fixed offsets in the reply: 0 with
            ' length 16, and 16 with length 8.
            Dim strName As String = Func.HexSubStr(strTmpReadData, 0, 16)
            Dim strModuleVer As String = Func.HexSubStr(strTmpReadData, 16, 8)
            Dim bolStatus As Boolean = clsVersionCtrl.SupportVersion(strModuleVer)

            If bolStatus = False Then
                MessageBox.Show("This program isn't support module version " & strModuleVer & ".", _
                                "Warning! - " & ProgramName, _
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ClosePort()
                Return False
            End If

            Dim bolOptionOn As Boolean = True
            Dim bolModuleNeedCtrlMode As Boolean = False

            Me.tsmOption.Enabled = True

            ' V1 firmware gets the host-endian class, and any other version gets the little-endian
            ' V2 class. RC35 and RC36 V2 also set bModeCtrl and show the control-mode radio
            ' buttons.
            Select Case strName
                Case "RC35"
                    If strModuleVer.StartsWith("V1.") Then
                        mduCfg = New clsMduRC35v1_0(gPtcEndian)
                    Else
                        mduCfg = New clsMduRC35v2_0(Func.DATA_ENDIAN.__L_ENDIAN)
                        bModeCtrl = True
                        bolModuleNeedCtrlMode = True
                    End If
                Case "RC36"
                    If strModuleVer.StartsWith("V1.") Then
                        mduCfg = New clsMduRC36v1_0(gPtcEndian)
                    Else
                        mduCfg = New clsMduRC36v2_0(Func.DATA_ENDIAN.__L_ENDIAN)
                        bolModuleNeedCtrlMode = True

                        bModeCtrl = True
                    End If
                Case "RP29"
                    If strModuleVer.StartsWith("V1.") Then
                        mduCfg = New clsMduRP29v1_0(gPtcEndian)
                    Else
                        mduCfg = New clsMduRP29v2_0(Func.DATA_ENDIAN.__L_ENDIAN)
                    End If
                    ' RP29 modules never get the Option menu. bolOptionOn repeats this below.
                    Me.tsmOption.Enabled = False
                    bolOptionOn = False
                Case Else
                    MessageBox.Show("Module is not RC35/RC36/RP29.", _
                                    "Warning! - " & ProgramName, _
                                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ClosePort()
                    Return False
            End Select

            ' When bModeCtrl is set, the tsmiserbufCtrl menu item is hidden.
            If bModeCtrl Then
                Me.tsmiserbufCtrl.Visible = False
            Else
                Me.tsmiserbufCtrl.Visible = True
            End If

            If bolOptionOn = False Then
                Me.tsmOption.Enabled = False
            Else
                Me.tsmOption.Enabled = True
            End If

            If bolModuleNeedCtrlMode Then
                rdoChartmo.Visible = True
                rdoFrctmo.Visible = True
            Else
                rdoChartmo.Visible = False
                rdoFrctmo.Visible = False
            End If

            ' The version is stored on the newly created configuration object, not on the default
            ' one created at load.
            mduCfg.ModuleVer = strModuleVer
            ShowTssl("Connect Module Successful.")
            Return True
        Catch Ex As Exception
            ClosePort()
            MessageBox.Show("Error! Func OpenPort : " & Ex.Message, _
                            "Error! - " & ProgramName, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            ShowTssl("Error! Function OpenPort." & Ex.Message)
            Return False
        End Try
    End Function

End Class
