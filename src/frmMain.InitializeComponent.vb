Imports Microsoft.Win32
Imports System.ComponentModel
Imports System.IO
Imports System.IO.Ports


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.tmrDelayConnect = New System.Windows.Forms.Timer(Me.components)
        Me.tmrDispDelay = New System.Windows.Forms.Timer(Me.components)
        Me.spcIOConf = New System.Windows.Forms.SplitContainer
        Me.chkVsbDetail = New System.Windows.Forms.CheckBox
        Me.trvIO = New System.Windows.Forms.TreeView
        Me.tabIOType = New System.Windows.Forms.TabControl
        Me.tpgAi = New System.Windows.Forms.TabPage
        Me.lblBias = New System.Windows.Forms.Label
        Me.lblZero = New System.Windows.Forms.Label
        Me.chkAiEnb = New System.Windows.Forms.CheckBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.lblSpan = New System.Windows.Forms.Label
        Me.lblAi = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.txtAiRter = New System.Windows.Forms.TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.txtAiMinScal = New System.Windows.Forms.TextBox
        Me.txtAiMaxScal = New System.Windows.Forms.TextBox
        Me.txtAiMinIn = New System.Windows.Forms.TextBox
        Me.txtAiMaxIn = New System.Windows.Forms.TextBox
        Me.lblRter = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.cmbAiType = New System.Windows.Forms.ComboBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.nudAiPoint = New System.Windows.Forms.NumericUpDown
        Me.txtAiUnit = New System.Windows.Forms.TextBox
        Me.txtAiName = New System.Windows.Forms.TextBox
        Me.tpgDi = New System.Windows.Forms.TabPage
        Me.chkDiEnb = New System.Windows.Forms.CheckBox
        Me.txtDiOfflbl = New System.Windows.Forms.TextBox
        Me.txtDiOnlbl = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtDiName = New System.Windows.Forms.TextBox
        Me.lblDi = New System.Windows.Forms.Label
        Me.tpgDo = New System.Windows.Forms.TabPage
        Me.chkDoEnb = New System.Windows.Forms.CheckBox
        Me.txtDoOfflbl = New System.Windows.Forms.TextBox
        Me.txtDoOnlbl = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtDoName = New System.Windows.Forms.TextBox
        Me.lblDo = New System.Windows.Forms.Label
        Me.tpgCt = New System.Windows.Forms.TabPage
        Me.txtCtOffset = New System.Windows.Forms.TextBox
        Me.txtCtMulti = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.nudCtPoint = New System.Windows.Forms.NumericUpDown
        Me.txtCtUnit = New System.Windows.Forms.TextBox
        Me.txtCtName = New System.Windows.Forms.TextBox
        Me.chkCtEnb = New System.Windows.Forms.CheckBox
        Me.lblCt = New System.Windows.Forms.Label
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel
        Me.tspb1 = New System.Windows.Forms.ToolStripProgressBar
        Me.msp1 = New System.Windows.Forms.MenuStrip
        Me.tsmiFile = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiOpenNtwFile = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiExit = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiModule = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiUsbWr = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiUsbRd = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiUsbReboot = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmOption = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiserbufCtrl = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiRouterNumber = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiSerialType = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiWirelessMode = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiViewHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.pnlBase = New System.Windows.Forms.Panel
        Me.tbcCfg = New System.Windows.Forms.TabControl
        Me.tbpMain = New System.Windows.Forms.TabPage
        Me.gpbPackCtrl = New System.Windows.Forms.GroupBox
        Me.pnlMode = New System.Windows.Forms.Panel
        Me.rdoFrctmo = New System.Windows.Forms.RadioButton
        Me.rdoChartmo = New System.Windows.Forms.RadioButton
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label73 = New System.Windows.Forms.Label
        Me.nudPakLen = New System.Windows.Forms.NumericUpDown
        Me.pnlPacket = New System.Windows.Forms.Panel
        Me.lblPackUnit = New System.Windows.Forms.Label
        Me.lblPackHead = New System.Windows.Forms.Label
        Me.nudChrTmout = New System.Windows.Forms.NumericUpDown
        Me.gpbDlm = New System.Windows.Forms.GroupBox
        Me.cmbStripChar = New System.Windows.Forms.ComboBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.nudDlmHex2 = New System.Windows.Forms.NumericUpDown
        Me.Label47 = New System.Windows.Forms.Label
        Me.nudDlmHex1 = New System.Windows.Forms.NumericUpDown
        Me.Label48 = New System.Windows.Forms.Label
        Me.radDlm12 = New System.Windows.Forms.RadioButton
        Me.radDlm1 = New System.Windows.Forms.RadioButton
        Me.Label74 = New System.Windows.Forms.Label
        Me.radDlmDis = New System.Windows.Forms.RadioButton
        Me.radDlmEn = New System.Windows.Forms.RadioButton
        Me.pnlIdentify = New System.Windows.Forms.Panel
        Me.txtMduName = New System.Windows.Forms.TextBox
        Me.lblModel = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.gpbNetwork = New System.Windows.Forms.GroupBox
        Me.cmbScanCh = New System.Windows.Forms.ComboBox
        Me.nudFirmwareVerXBee = New System.Windows.Forms.NumericUpDown
        Me.pnlNetwork = New System.Windows.Forms.Panel
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.nudHiSerialXBee = New System.Windows.Forms.NumericUpDown
        Me.nudLowSerialXBee = New System.Windows.Forms.NumericUpDown
        Me.nudHiDesAddr = New System.Windows.Forms.NumericUpDown
        Me.nudLowDesAddr = New System.Windows.Forms.NumericUpDown
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.nudHiPanID = New System.Windows.Forms.NumericUpDown
        Me.nudLowPanID = New System.Windows.Forms.NumericUpDown
        Me.Label9 = New System.Windows.Forms.Label
        Me.gpbSerial = New System.Windows.Forms.GroupBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.cmbBaudRate = New System.Windows.Forms.ComboBox
        Me.cmbDataBit = New System.Windows.Forms.ComboBox
        Me.cmbParity = New System.Windows.Forms.ComboBox
        Me.cmbStopBit = New System.Windows.Forms.ComboBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.tbpDebug = New System.Windows.Forms.TabPage
        Me.btnClear = New System.Windows.Forms.Button
        Me.btnSend = New System.Windows.Forms.Button
        Me.txtSend = New System.Windows.Forms.TextBox
        Me.txtRead = New System.Windows.Forms.TextBox
        Me.tspTool = New System.Windows.Forms.ToolStrip
        Me.tsbUsbWr = New System.Windows.Forms.ToolStripButton
        Me.tsbUsbRd = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbUsbRe = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbWizard = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.tspCmbComm = New System.Windows.Forms.ToolStripComboBox
        Me.tsbUsbCon = New System.Windows.Forms.ToolStripButton
        Me.tsbOpenNetwork = New System.Windows.Forms.ToolStripButton
        Me.tsbUsbSave = New System.Windows.Forms.ToolStripButton
        Me.tmrClr = New System.Windows.Forms.Timer(Me.components)
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.tmrTmOut = New System.Windows.Forms.Timer(Me.components)
        Me.sfdNetwork = New System.Windows.Forms.SaveFileDialog
        Me.ofdlNetwork = New System.Windows.Forms.OpenFileDialog
        Me.spcIOConf.Panel1.SuspendLayout()
        Me.spcIOConf.Panel2.SuspendLayout()
        Me.spcIOConf.SuspendLayout()
        Me.tabIOType.SuspendLayout()
        Me.tpgAi.SuspendLayout()
        CType(Me.nudAiPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpgDi.SuspendLayout()
        Me.tpgDo.SuspendLayout()
        Me.tpgCt.SuspendLayout()
        CType(Me.nudCtPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStripStatusLabel2.SuspendLayout()
        Me.msp1.SuspendLayout()
        Me.pnlBase.SuspendLayout()
        Me.tbcCfg.SuspendLayout()
        Me.tbpMain.SuspendLayout()
        Me.gpbPackCtrl.SuspendLayout()
        Me.pnlMode.SuspendLayout()
        CType(Me.nudPakLen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPacket.SuspendLayout()
        CType(Me.nudChrTmout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpbDlm.SuspendLayout()
        CType(Me.nudDlmHex2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDlmHex1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlIdentify.SuspendLayout()
        Me.gpbNetwork.SuspendLayout()
        CType(Me.nudFirmwareVerXBee, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlNetwork.SuspendLayout()
        CType(Me.nudHiSerialXBee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLowSerialXBee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHiDesAddr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLowDesAddr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHiPanID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLowPanID, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpbSerial.SuspendLayout()
        Me.tbpDebug.SuspendLayout()
        Me.tspTool.SuspendLayout()
        Me.SuspendLayout()
        '
        'tmrDelayConnect
        '
        Me.tmrDelayConnect.Interval = 5000
        '
        'tmrDispDelay
        '
        Me.tmrDispDelay.Interval = 1000
        '
        'spcIOConf
        '
        Me.spcIOConf.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spcIOConf.Location = New System.Drawing.Point(3, 3)
        Me.spcIOConf.Name = "spcIOConf"
        '
        'spcIOConf.Panel1
        '
        Me.spcIOConf.Panel1.Controls.Add(Me.chkVsbDetail)
        Me.spcIOConf.Panel1.Controls.Add(Me.trvIO)
        '
        'spcIOConf.Panel2
        '
        Me.spcIOConf.Panel2.Controls.Add(Me.tabIOType)
        Me.spcIOConf.Size = New System.Drawing.Size(580, 370)
        Me.spcIOConf.SplitterDistance = 174
        Me.spcIOConf.TabIndex = 0
        '
        'chkVsbDetail
        '
        Me.chkVsbDetail.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkVsbDetail.AutoSize = True
        Me.chkVsbDetail.Location = New System.Drawing.Point(3, 348)
        Me.chkVsbDetail.Name = "chkVsbDetail"
        Me.chkVsbDetail.Size = New System.Drawing.Size(100, 17)
        Me.chkVsbDetail.TabIndex = 6
        Me.chkVsbDetail.Text = "All Detail Visible"
        Me.chkVsbDetail.UseVisualStyleBackColor = True
        '
        'trvIO
        '
        Me.trvIO.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.trvIO.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.trvIO.Location = New System.Drawing.Point(-2, 0)
        Me.trvIO.Name = "trvIO"
        Me.trvIO.Size = New System.Drawing.Size(177, 344)
        Me.trvIO.TabIndex = 5
        '
        'tabIOType
        '
        Me.tabIOType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tabIOType.Controls.Add(Me.tpgAi)
        Me.tabIOType.Controls.Add(Me.tpgDi)
        Me.tabIOType.Controls.Add(Me.tpgDo)
        Me.tabIOType.Controls.Add(Me.tpgCt)
        Me.tabIOType.Location = New System.Drawing.Point(0, -21)
        Me.tabIOType.Name = "tabIOType"
        Me.tabIOType.SelectedIndex = 0
        Me.tabIOType.Size = New System.Drawing.Size(403, 394)
        Me.tabIOType.TabIndex = 1
        Me.tabIOType.TabStop = False
        '
        'tpgAi
        '
        Me.tpgAi.BackColor = System.Drawing.Color.LightGray
        Me.tpgAi.Controls.Add(Me.lblBias)
        Me.tpgAi.Controls.Add(Me.lblZero)
        Me.tpgAi.Controls.Add(Me.chkAiEnb)
        Me.tpgAi.Controls.Add(Me.Label41)
        Me.tpgAi.Controls.Add(Me.lblSpan)
        Me.tpgAi.Controls.Add(Me.lblAi)
        Me.tpgAi.Controls.Add(Me.Label42)
        Me.tpgAi.Controls.Add(Me.txtAiRter)
        Me.tpgAi.Controls.Add(Me.Label43)
        Me.tpgAi.Controls.Add(Me.txtAiMinScal)
        Me.tpgAi.Controls.Add(Me.txtAiMaxScal)
        Me.tpgAi.Controls.Add(Me.txtAiMinIn)
        Me.tpgAi.Controls.Add(Me.txtAiMaxIn)
        Me.tpgAi.Controls.Add(Me.lblRter)
        Me.tpgAi.Controls.Add(Me.Label20)
        Me.tpgAi.Controls.Add(Me.Label21)
        Me.tpgAi.Controls.Add(Me.Label22)
        Me.tpgAi.Controls.Add(Me.Label23)
        Me.tpgAi.Controls.Add(Me.cmbAiType)
        Me.tpgAi.Controls.Add(Me.Label24)
        Me.tpgAi.Controls.Add(Me.Label25)
        Me.tpgAi.Controls.Add(Me.Label26)
        Me.tpgAi.Controls.Add(Me.Label27)
        Me.tpgAi.Controls.Add(Me.nudAiPoint)
        Me.tpgAi.Controls.Add(Me.txtAiUnit)
        Me.tpgAi.Controls.Add(Me.txtAiName)
        Me.tpgAi.Location = New System.Drawing.Point(4, 22)
        Me.tpgAi.Name = "tpgAi"
        Me.tpgAi.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgAi.Size = New System.Drawing.Size(395, 368)
        Me.tpgAi.TabIndex = 0
        Me.tpgAi.Text = "AnalogInput"
        '
        'lblBias
        '
        Me.lblBias.AutoSize = True
        Me.lblBias.BackColor = System.Drawing.Color.Transparent
        Me.lblBias.ForeColor = System.Drawing.Color.Black
        Me.lblBias.Location = New System.Drawing.Point(92, 301)
        Me.lblBias.Name = "lblBias"
        Me.lblBias.Size = New System.Drawing.Size(34, 13)
        Me.lblBias.TabIndex = 237
        Me.lblBias.Text = "Value"
        '
        'lblZero
        '
        Me.lblZero.AutoSize = True
        Me.lblZero.BackColor = System.Drawing.Color.Transparent
        Me.lblZero.ForeColor = System.Drawing.Color.Black
        Me.lblZero.Location = New System.Drawing.Point(92, 281)
        Me.lblZero.Name = "lblZero"
        Me.lblZero.Size = New System.Drawing.Size(34, 13)
        Me.lblZero.TabIndex = 236
        Me.lblZero.Text = "Value"
        '
        'chkAiEnb
        '
        Me.chkAiEnb.AutoSize = True
        Me.chkAiEnb.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkAiEnb.ForeColor = System.Drawing.Color.RoyalBlue
        Me.chkAiEnb.Location = New System.Drawing.Point(29, 227)
        Me.chkAiEnb.Name = "chkAiEnb"
        Me.chkAiEnb.Size = New System.Drawing.Size(97, 17)
        Me.chkAiEnb.TabIndex = 231
        Me.chkAiEnb.Text = "Record Enable"
        Me.chkAiEnb.UseVisualStyleBackColor = True
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label41.Location = New System.Drawing.Point(31, 261)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(32, 13)
        Me.Label41.TabIndex = 235
        Me.Label41.Text = "Span"
        '
        'lblSpan
        '
        Me.lblSpan.AutoSize = True
        Me.lblSpan.BackColor = System.Drawing.Color.Transparent
        Me.lblSpan.ForeColor = System.Drawing.Color.Black
        Me.lblSpan.Location = New System.Drawing.Point(92, 261)
        Me.lblSpan.Name = "lblSpan"
        Me.lblSpan.Size = New System.Drawing.Size(34, 13)
        Me.lblSpan.TabIndex = 232
        Me.lblSpan.Text = "Value"
        '
        'lblAi
        '
        Me.lblAi.AutoSize = True
        Me.lblAi.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.lblAi.Location = New System.Drawing.Point(148, 18)
        Me.lblAi.Name = "lblAi"
        Me.lblAi.Size = New System.Drawing.Size(112, 20)
        Me.lblAi.TabIndex = 230
        Me.lblAi.Text = "Analog Input"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label42.Location = New System.Drawing.Point(31, 301)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(27, 13)
        Me.Label42.TabIndex = 234
        Me.Label42.Text = "Bias"
        '
        'txtAiRter
        '
        Me.txtAiRter.Location = New System.Drawing.Point(272, 126)
        Me.txtAiRter.Name = "txtAiRter"
        Me.txtAiRter.Size = New System.Drawing.Size(96, 20)
        Me.txtAiRter.TabIndex = 217
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label43.Location = New System.Drawing.Point(31, 281)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(29, 13)
        Me.Label43.TabIndex = 233
        Me.Label43.Text = "Zero"
        '
        'txtAiMinScal
        '
        Me.txtAiMinScal.Location = New System.Drawing.Point(272, 192)
        Me.txtAiMinScal.Name = "txtAiMinScal"
        Me.txtAiMinScal.Size = New System.Drawing.Size(96, 20)
        Me.txtAiMinScal.TabIndex = 224
        '
        'txtAiMaxScal
        '
        Me.txtAiMaxScal.Location = New System.Drawing.Point(95, 192)
        Me.txtAiMaxScal.Name = "txtAiMaxScal"
        Me.txtAiMaxScal.Size = New System.Drawing.Size(96, 20)
        Me.txtAiMaxScal.TabIndex = 222
        '
        'txtAiMinIn
        '
        Me.txtAiMinIn.Location = New System.Drawing.Point(272, 159)
        Me.txtAiMinIn.Name = "txtAiMinIn"
        Me.txtAiMinIn.Size = New System.Drawing.Size(96, 20)
        Me.txtAiMinIn.TabIndex = 221
        '
        'txtAiMaxIn
        '
        Me.txtAiMaxIn.Location = New System.Drawing.Point(95, 159)
        Me.txtAiMaxIn.Name = "txtAiMaxIn"
        Me.txtAiMaxIn.Size = New System.Drawing.Size(96, 20)
        Me.txtAiMaxIn.TabIndex = 218
        '
        'lblRter
        '
        Me.lblRter.AutoSize = True
        Me.lblRter.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblRter.Location = New System.Drawing.Point(202, 130)
        Me.lblRter.Name = "lblRter"
        Me.lblRter.Size = New System.Drawing.Size(68, 13)
        Me.lblRter.TabIndex = 229
        Me.lblRter.Text = "R Terminator"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label20.Location = New System.Drawing.Point(202, 196)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(54, 13)
        Me.Label20.TabIndex = 228
        Me.Label20.Text = "Min Scale"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label21.Location = New System.Drawing.Point(31, 196)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(57, 13)
        Me.Label21.TabIndex = 227
        Me.Label21.Text = "Max Scale"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label22.Location = New System.Drawing.Point(202, 163)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(51, 13)
        Me.Label22.TabIndex = 226
        Me.Label22.Text = "Min Input"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label23.Location = New System.Drawing.Point(31, 163)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(54, 13)
        Me.Label23.TabIndex = 225
        Me.Label23.Text = "Max Input"
        '
        'cmbAiType
        '
        Me.cmbAiType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAiType.FormattingEnabled = True
        Me.cmbAiType.Items.AddRange(New Object() {"Not Use", "--- TC ---", "TC Type R", "TC Type S", "TC Type K", "TC Type E", "TC Type J", "TC Type T", "TC Type B", "-- RTD --", "Cu 10", "Pt 100", "Pt 1000", "----- R -----", "0 - 600 Ohm", "0 - 1.2K Ohm", "0 - 4K Ohm", "--- Volt ---", "0 - 80mV", "0 - 150mV", "0 - 1V", "0 - 5V", "0 - 15V", "0 - 30V", "---- mA ----", "4 - 20mA", "0 - 20mA", "0 - 40mA"})
        Me.cmbAiType.Location = New System.Drawing.Point(95, 61)
        Me.cmbAiType.Name = "cmbAiType"
        Me.cmbAiType.Size = New System.Drawing.Size(96, 21)
        Me.cmbAiType.TabIndex = 212
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label24.Location = New System.Drawing.Point(31, 64)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(31, 13)
        Me.Label24.TabIndex = 223
        Me.Label24.Text = "Type"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label25.Location = New System.Drawing.Point(31, 130)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(31, 13)
        Me.Label25.TabIndex = 220
        Me.Label25.Text = "Point"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label26.Location = New System.Drawing.Point(202, 97)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(26, 13)
        Me.Label26.TabIndex = 219
        Me.Label26.Text = "Unit"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label27.Location = New System.Drawing.Point(31, 97)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(35, 13)
        Me.Label27.TabIndex = 216
        Me.Label27.Text = "Name"
        '
        'nudAiPoint
        '
        Me.nudAiPoint.ForeColor = System.Drawing.SystemColors.WindowText
        Me.nudAiPoint.Location = New System.Drawing.Point(95, 126)
        Me.nudAiPoint.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudAiPoint.Name = "nudAiPoint"
        Me.nudAiPoint.Size = New System.Drawing.Size(30, 20)
        Me.nudAiPoint.TabIndex = 215
        '
        'txtAiUnit
        '
        Me.txtAiUnit.Location = New System.Drawing.Point(272, 93)
        Me.txtAiUnit.MaxLength = 10
        Me.txtAiUnit.Name = "txtAiUnit"
        Me.txtAiUnit.Size = New System.Drawing.Size(96, 20)
        Me.txtAiUnit.TabIndex = 214
        '
        'txtAiName
        '
        Me.txtAiName.Location = New System.Drawing.Point(95, 93)
        Me.txtAiName.MaxLength = 12
        Me.txtAiName.Name = "txtAiName"
        Me.txtAiName.Size = New System.Drawing.Size(96, 20)
        Me.txtAiName.TabIndex = 213
        '
        'tpgDi
        '
        Me.tpgDi.BackColor = System.Drawing.Color.LightGray
        Me.tpgDi.Controls.Add(Me.chkDiEnb)
        Me.tpgDi.Controls.Add(Me.txtDiOfflbl)
        Me.tpgDi.Controls.Add(Me.txtDiOnlbl)
        Me.tpgDi.Controls.Add(Me.Label2)
        Me.tpgDi.Controls.Add(Me.Label3)
        Me.tpgDi.Controls.Add(Me.Label1)
        Me.tpgDi.Controls.Add(Me.txtDiName)
        Me.tpgDi.Controls.Add(Me.lblDi)
        Me.tpgDi.Location = New System.Drawing.Point(4, 22)
        Me.tpgDi.Name = "tpgDi"
        Me.tpgDi.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgDi.Size = New System.Drawing.Size(395, 368)
        Me.tpgDi.TabIndex = 1
        Me.tpgDi.Text = "Digital Input"
        '
        'chkDiEnb
        '
        Me.chkDiEnb.AutoSize = True
        Me.chkDiEnb.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDiEnb.ForeColor = System.Drawing.Color.RoyalBlue
        Me.chkDiEnb.Location = New System.Drawing.Point(30, 155)
        Me.chkDiEnb.Name = "chkDiEnb"
        Me.chkDiEnb.Size = New System.Drawing.Size(97, 17)
        Me.chkDiEnb.TabIndex = 238
        Me.chkDiEnb.Text = "Record Enable"
        Me.chkDiEnb.UseVisualStyleBackColor = True
        '
        'txtDiOfflbl
        '
        Me.txtDiOfflbl.Location = New System.Drawing.Point(275, 110)
        Me.txtDiOfflbl.MaxLength = 10
        Me.txtDiOfflbl.Name = "txtDiOfflbl"
        Me.txtDiOfflbl.Size = New System.Drawing.Size(96, 20)
        Me.txtDiOfflbl.TabIndex = 235
        '
        'txtDiOnlbl
        '
        Me.txtDiOnlbl.Location = New System.Drawing.Point(96, 110)
        Me.txtDiOnlbl.MaxLength = 10
        Me.txtDiOnlbl.Name = "txtDiOnlbl"
        Me.txtDiOnlbl.Size = New System.Drawing.Size(96, 20)
        Me.txtDiOnlbl.TabIndex = 234
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label2.Location = New System.Drawing.Point(210, 113)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 13)
        Me.Label2.TabIndex = 237
        Me.Label2.Text = "Off Label"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label3.Location = New System.Drawing.Point(32, 113)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 13)
        Me.Label3.TabIndex = 236
        Me.Label3.Text = "On Label"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label1.Location = New System.Drawing.Point(32, 68)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 233
        Me.Label1.Text = "Name"
        '
        'txtDiName
        '
        Me.txtDiName.Location = New System.Drawing.Point(96, 64)
        Me.txtDiName.MaxLength = 10
        Me.txtDiName.Name = "txtDiName"
        Me.txtDiName.Size = New System.Drawing.Size(96, 20)
        Me.txtDiName.TabIndex = 232
        '
        'lblDi
        '
        Me.lblDi.AutoSize = True
        Me.lblDi.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.lblDi.Location = New System.Drawing.Point(151, 23)
        Me.lblDi.Name = "lblDi"
        Me.lblDi.Size = New System.Drawing.Size(107, 20)
        Me.lblDi.TabIndex = 231
        Me.lblDi.Text = "Digital Input"
        '
        'tpgDo
        '
        Me.tpgDo.BackColor = System.Drawing.Color.LightGray
        Me.tpgDo.Controls.Add(Me.chkDoEnb)
        Me.tpgDo.Controls.Add(Me.txtDoOfflbl)
        Me.tpgDo.Controls.Add(Me.txtDoOnlbl)
        Me.tpgDo.Controls.Add(Me.Label10)
        Me.tpgDo.Controls.Add(Me.Label11)
        Me.tpgDo.Controls.Add(Me.Label12)
        Me.tpgDo.Controls.Add(Me.txtDoName)
        Me.tpgDo.Controls.Add(Me.lblDo)
        Me.tpgDo.Location = New System.Drawing.Point(4, 22)
        Me.tpgDo.Name = "tpgDo"
        Me.tpgDo.Size = New System.Drawing.Size(395, 368)
        Me.tpgDo.TabIndex = 3
        Me.tpgDo.Text = "Digital Output"
        '
        'chkDoEnb
        '
        Me.chkDoEnb.AutoSize = True
        Me.chkDoEnb.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDoEnb.ForeColor = System.Drawing.Color.RoyalBlue
        Me.chkDoEnb.Location = New System.Drawing.Point(30, 155)
        Me.chkDoEnb.Name = "chkDoEnb"
        Me.chkDoEnb.Size = New System.Drawing.Size(97, 17)
        Me.chkDoEnb.TabIndex = 246
        Me.chkDoEnb.Text = "Record Enable"
        Me.chkDoEnb.UseVisualStyleBackColor = True
        '
        'txtDoOfflbl
        '
        Me.txtDoOfflbl.Location = New System.Drawing.Point(275, 110)
        Me.txtDoOfflbl.MaxLength = 10
        Me.txtDoOfflbl.Name = "txtDoOfflbl"
        Me.txtDoOfflbl.Size = New System.Drawing.Size(96, 20)
        Me.txtDoOfflbl.TabIndex = 243
        '
        'txtDoOnlbl
        '
        Me.txtDoOnlbl.Location = New System.Drawing.Point(96, 110)
        Me.txtDoOnlbl.MaxLength = 10
        Me.txtDoOnlbl.Name = "txtDoOnlbl"
        Me.txtDoOnlbl.Size = New System.Drawing.Size(96, 20)
        Me.txtDoOnlbl.TabIndex = 242
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label10.Location = New System.Drawing.Point(210, 113)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(50, 13)
        Me.Label10.TabIndex = 245
        Me.Label10.Text = "Off Label"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label11.Location = New System.Drawing.Point(32, 113)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(50, 13)
        Me.Label11.TabIndex = 244
        Me.Label11.Text = "On Label"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label12.Location = New System.Drawing.Point(32, 68)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(35, 13)
        Me.Label12.TabIndex = 241
        Me.Label12.Text = "Name"
        '
        'txtDoName
        '
        Me.txtDoName.Location = New System.Drawing.Point(96, 64)
        Me.txtDoName.MaxLength = 10
        Me.txtDoName.Name = "txtDoName"
        Me.txtDoName.Size = New System.Drawing.Size(96, 20)
        Me.txtDoName.TabIndex = 240
        '
        'lblDo
        '
        Me.lblDo.AutoSize = True
        Me.lblDo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.lblDo.Location = New System.Drawing.Point(144, 23)
        Me.lblDo.Name = "lblDo"
        Me.lblDo.Size = New System.Drawing.Size(120, 20)
        Me.lblDo.TabIndex = 239
        Me.lblDo.Text = "Digital Output"
        '
        'tpgCt
        '
        Me.tpgCt.BackColor = System.Drawing.Color.LightGray
        Me.tpgCt.Controls.Add(Me.txtCtOffset)
        Me.tpgCt.Controls.Add(Me.txtCtMulti)
        Me.tpgCt.Controls.Add(Me.Label13)
        Me.tpgCt.Controls.Add(Me.Label14)
        Me.tpgCt.Controls.Add(Me.Label16)
        Me.tpgCt.Controls.Add(Me.Label17)
        Me.tpgCt.Controls.Add(Me.Label18)
        Me.tpgCt.Controls.Add(Me.nudCtPoint)
        Me.tpgCt.Controls.Add(Me.txtCtUnit)
        Me.tpgCt.Controls.Add(Me.txtCtName)
        Me.tpgCt.Controls.Add(Me.chkCtEnb)
        Me.tpgCt.Controls.Add(Me.lblCt)
        Me.tpgCt.Location = New System.Drawing.Point(4, 22)
        Me.tpgCt.Name = "tpgCt"
        Me.tpgCt.Size = New System.Drawing.Size(395, 368)
        Me.tpgCt.TabIndex = 2
        Me.tpgCt.Text = "Counter"
        '
        'txtCtOffset
        '
        Me.txtCtOffset.Location = New System.Drawing.Point(272, 127)
        Me.txtCtOffset.Name = "txtCtOffset"
        Me.txtCtOffset.Size = New System.Drawing.Size(96, 20)
        Me.txtCtOffset.TabIndex = 241
        '
        'txtCtMulti
        '
        Me.txtCtMulti.Location = New System.Drawing.Point(95, 127)
        Me.txtCtMulti.Name = "txtCtMulti"
        Me.txtCtMulti.Size = New System.Drawing.Size(96, 20)
        Me.txtCtMulti.TabIndex = 238
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label13.Location = New System.Drawing.Point(225, 131)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(35, 13)
        Me.Label13.TabIndex = 243
        Me.Label13.Text = "Offset"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label14.Location = New System.Drawing.Point(31, 131)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(48, 13)
        Me.Label14.TabIndex = 242
        Me.Label14.Text = "Multiplier"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label16.Location = New System.Drawing.Point(31, 98)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(31, 13)
        Me.Label16.TabIndex = 240
        Me.Label16.Text = "Point"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label17.Location = New System.Drawing.Point(225, 65)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(26, 13)
        Me.Label17.TabIndex = 239
        Me.Label17.Text = "Unit"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label18.Location = New System.Drawing.Point(31, 65)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(35, 13)
        Me.Label18.TabIndex = 236
        Me.Label18.Text = "Name"
        '
        'nudCtPoint
        '
        Me.nudCtPoint.ForeColor = System.Drawing.SystemColors.WindowText
        Me.nudCtPoint.Location = New System.Drawing.Point(95, 94)
        Me.nudCtPoint.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudCtPoint.Name = "nudCtPoint"
        Me.nudCtPoint.Size = New System.Drawing.Size(30, 20)
        Me.nudCtPoint.TabIndex = 235
        '
        'txtCtUnit
        '
        Me.txtCtUnit.Location = New System.Drawing.Point(272, 61)
        Me.txtCtUnit.MaxLength = 10
        Me.txtCtUnit.Name = "txtCtUnit"
        Me.txtCtUnit.Size = New System.Drawing.Size(96, 20)
        Me.txtCtUnit.TabIndex = 234
        '
        'txtCtName
        '
        Me.txtCtName.Location = New System.Drawing.Point(95, 61)
        Me.txtCtName.MaxLength = 10
        Me.txtCtName.Name = "txtCtName"
        Me.txtCtName.Size = New System.Drawing.Size(96, 20)
        Me.txtCtName.TabIndex = 233
        '
        'chkCtEnb
        '
        Me.chkCtEnb.AutoSize = True
        Me.chkCtEnb.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCtEnb.ForeColor = System.Drawing.Color.RoyalBlue
        Me.chkCtEnb.Location = New System.Drawing.Point(30, 166)
        Me.chkCtEnb.Name = "chkCtEnb"
        Me.chkCtEnb.Size = New System.Drawing.Size(97, 17)
        Me.chkCtEnb.TabIndex = 232
        Me.chkCtEnb.Text = "Record Enable"
        Me.chkCtEnb.UseVisualStyleBackColor = True
        '
        'lblCt
        '
        Me.lblCt.AutoSize = True
        Me.lblCt.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.lblCt.Location = New System.Drawing.Point(163, 25)
        Me.lblCt.Name = "lblCt"
        Me.lblCt.Size = New System.Drawing.Size(73, 20)
        Me.lblCt.TabIndex = 231
        Me.lblCt.Text = "Counter"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel3, Me.tspb1})
        Me.ToolStripStatusLabel2.Location = New System.Drawing.Point(0, 261)
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(548, 22)
        Me.ToolStripStatusLabel2.SizingGrip = False
        Me.ToolStripStatusLabel2.TabIndex = 75
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.AutoSize = False
        Me.ToolStripStatusLabel3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(400, 17)
        Me.ToolStripStatusLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tspb1
        '
        Me.tspb1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tspb1.AutoSize = False
        Me.tspb1.Maximum = 20
        Me.tspb1.Name = "tspb1"
        Me.tspb1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tspb1.Size = New System.Drawing.Size(100, 16)
        Me.tspb1.Visible = False
        '
        'msp1
        '
        Me.msp1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.msp1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiFile, Me.tsmiModule, Me.tsmOption, Me.tsmiHelp})
        Me.msp1.Location = New System.Drawing.Point(0, 0)
        Me.msp1.Name = "msp1"
        Me.msp1.Size = New System.Drawing.Size(548, 24)
        Me.msp1.TabIndex = 75
        Me.msp1.Text = "MenuStrip1"
        '
        'tsmiFile
        '
        Me.tsmiFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiOpenNtwFile, Me.tsmiExit})
        Me.tsmiFile.Name = "tsmiFile"
        Me.tsmiFile.Size = New System.Drawing.Size(37, 20)
        Me.tsmiFile.Text = "&File"
        '
        'tsmiOpenNtwFile
        '
        Me.tsmiOpenNtwFile.Enabled = False
        Me.tsmiOpenNtwFile.Image = CType(resources.GetObject("tsmiOpenNtwFile.Image"), System.Drawing.Image)
        Me.tsmiOpenNtwFile.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsmiOpenNtwFile.Name = "tsmiOpenNtwFile"
        Me.tsmiOpenNtwFile.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.tsmiOpenNtwFile.Size = New System.Drawing.Size(215, 22)
        Me.tsmiOpenNtwFile.Text = "&Open Network File"
        '
        'tsmiExit
        '
        Me.tsmiExit.Name = "tsmiExit"
        Me.tsmiExit.Size = New System.Drawing.Size(215, 22)
        Me.tsmiExit.Text = "E&xit"
        Me.tsmiExit.ToolTipText = "End Program"
        '
        'tsmiModule
        '
        Me.tsmiModule.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiUsbWr, Me.tsmiUsbRd, Me.tsmiUsbReboot})
        Me.tsmiModule.Name = "tsmiModule"
        Me.tsmiModule.Size = New System.Drawing.Size(60, 20)
        Me.tsmiModule.Text = "&Module"
        '
        'tsmiUsbWr
        '
        Me.tsmiUsbWr.Enabled = False
        Me.tsmiUsbWr.Image = CType(resources.GetObject("tsmiUsbWr.Image"), System.Drawing.Image)
        Me.tsmiUsbWr.Name = "tsmiUsbWr"
        Me.tsmiUsbWr.Size = New System.Drawing.Size(112, 22)
        Me.tsmiUsbWr.Text = "Write"
        '
        'tsmiUsbRd
        '
        Me.tsmiUsbRd.Enabled = False
        Me.tsmiUsbRd.Image = CType(resources.GetObject("tsmiUsbRd.Image"), System.Drawing.Image)
        Me.tsmiUsbRd.Name = "tsmiUsbRd"
        Me.tsmiUsbRd.Size = New System.Drawing.Size(112, 22)
        Me.tsmiUsbRd.Text = "Read"
        '
        'tsmiUsbReboot
        '
        Me.tsmiUsbReboot.Enabled = False
        Me.tsmiUsbReboot.Image = CType(resources.GetObject("tsmiUsbReboot.Image"), System.Drawing.Image)
        Me.tsmiUsbReboot.Name = "tsmiUsbReboot"
        Me.tsmiUsbReboot.Size = New System.Drawing.Size(112, 22)
        Me.tsmiUsbReboot.Text = "Reboot"
        '
        'tsmOption
        '
        Me.tsmOption.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiserbufCtrl, Me.tsmiRouterNumber, Me.tsmiSerialType, Me.tsmiWirelessMode})
        Me.tsmOption.Name = "tsmOption"
        Me.tsmOption.Size = New System.Drawing.Size(56, 20)
        Me.tsmOption.Text = "&Option"
        '
        'tsmiserbufCtrl
        '
        Me.tsmiserbufCtrl.CheckOnClick = True
        Me.tsmiserbufCtrl.Enabled = False
        Me.tsmiserbufCtrl.Name = "tsmiserbufCtrl"
        Me.tsmiserbufCtrl.Size = New System.Drawing.Size(175, 22)
        Me.tsmiserbufCtrl.Text = "Enable Serial Buffer"
        '
        'tsmiRouterNumber
        '
        Me.tsmiRouterNumber.Enabled = False
        Me.tsmiRouterNumber.Image = Global.My.Resources.Resources.router_32x32
        Me.tsmiRouterNumber.Name = "tsmiRouterNumber"
        Me.tsmiRouterNumber.Size = New System.Drawing.Size(175, 22)
        Me.tsmiRouterNumber.Text = "Router Amount"
        '
        'tsmiSerialType
        '
        Me.tsmiSerialType.Enabled = False
        Me.tsmiSerialType.Image = CType(resources.GetObject("tsmiSerialType.Image"), System.Drawing.Image)
        Me.tsmiSerialType.Name = "tsmiSerialType"
        Me.tsmiSerialType.Size = New System.Drawing.Size(175, 22)
        Me.tsmiSerialType.Text = "Serial Port Type"
        '
        'tsmiWirelessMode
        '
        Me.tsmiWirelessMode.Name = "tsmiWirelessMode"
        Me.tsmiWirelessMode.Size = New System.Drawing.Size(175, 22)
        Me.tsmiWirelessMode.Text = "Wireless Mode"
        '
        'tsmiHelp
        '
        Me.tsmiHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiViewHelp, Me.ToolStripSeparator1, Me.tsmiAbout})
        Me.tsmiHelp.Name = "tsmiHelp"
        Me.tsmiHelp.Size = New System.Drawing.Size(44, 20)
        Me.tsmiHelp.Text = "&Help"
        '
        'tsmiViewHelp
        '
        Me.tsmiViewHelp.Image = CType(resources.GetObject("tsmiViewHelp.Image"), System.Drawing.Image)
        Me.tsmiViewHelp.Name = "tsmiViewHelp"
        Me.tsmiViewHelp.Size = New System.Drawing.Size(215, 22)
        Me.tsmiViewHelp.Text = "&View Help"
        Me.tsmiViewHelp.ToolTipText = "View Help"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(212, 6)
        '
        'tsmiAbout
        '
        Me.tsmiAbout.Name = "tsmiAbout"
        Me.tsmiAbout.Size = New System.Drawing.Size(215, 22)
        Me.tsmiAbout.Text = "About WirelessSerial Utility"
        Me.tsmiAbout.ToolTipText = "About Program"
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.tbcCfg)
        Me.pnlBase.Controls.Add(Me.tspTool)
        Me.pnlBase.Controls.Add(Me.msp1)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(548, 283)
        Me.pnlBase.TabIndex = 0
        '
        'tbcCfg
        '
        Me.tbcCfg.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.tbcCfg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbcCfg.Controls.Add(Me.tbpMain)
        Me.tbcCfg.Controls.Add(Me.tbpDebug)
        Me.tbcCfg.Location = New System.Drawing.Point(0, 52)
        Me.tbcCfg.Name = "tbcCfg"
        Me.tbcCfg.SelectedIndex = 0
        Me.tbcCfg.Size = New System.Drawing.Size(544, 234)
        Me.tbcCfg.TabIndex = 81
        '
        'tbpMain
        '
        Me.tbpMain.BackColor = System.Drawing.Color.CornflowerBlue
        Me.tbpMain.Controls.Add(Me.gpbPackCtrl)
        Me.tbpMain.Controls.Add(Me.pnlIdentify)
        Me.tbpMain.Controls.Add(Me.gpbNetwork)
        Me.tbpMain.Controls.Add(Me.gpbSerial)
        Me.tbpMain.Location = New System.Drawing.Point(4, 4)
        Me.tbpMain.Name = "tbpMain"
        Me.tbpMain.Size = New System.Drawing.Size(536, 208)
        Me.tbpMain.TabIndex = 2
        Me.tbpMain.Text = "Main"
        '
        'gpbPackCtrl
        '
        Me.gpbPackCtrl.BackColor = System.Drawing.Color.LightSteelBlue
        Me.gpbPackCtrl.Controls.Add(Me.pnlMode)
        Me.gpbPackCtrl.Controls.Add(Me.Label49)
        Me.gpbPackCtrl.Controls.Add(Me.Label73)
        Me.gpbPackCtrl.Controls.Add(Me.nudPakLen)
        Me.gpbPackCtrl.Controls.Add(Me.pnlPacket)
        Me.gpbPackCtrl.Controls.Add(Me.gpbDlm)
        Me.gpbPackCtrl.Controls.Add(Me.Label74)
        Me.gpbPackCtrl.Controls.Add(Me.radDlmDis)
        Me.gpbPackCtrl.Controls.Add(Me.radDlmEn)
        Me.gpbPackCtrl.ForeColor = System.Drawing.Color.Black
        Me.gpbPackCtrl.Location = New System.Drawing.Point(4, 69)
        Me.gpbPackCtrl.Name = "gpbPackCtrl"
        Me.gpbPackCtrl.Size = New System.Drawing.Size(262, 69)
        Me.gpbPackCtrl.TabIndex = 226
        Me.gpbPackCtrl.TabStop = False
        Me.gpbPackCtrl.Text = "Packet Control"
        '
        'pnlMode
        '
        Me.pnlMode.Controls.Add(Me.rdoFrctmo)
        Me.pnlMode.Controls.Add(Me.rdoChartmo)
        Me.pnlMode.Location = New System.Drawing.Point(6, 15)
        Me.pnlMode.Name = "pnlMode"
        Me.pnlMode.Size = New System.Drawing.Size(250, 22)
        Me.pnlMode.TabIndex = 224
        '
        'rdoFrctmo
        '
        Me.rdoFrctmo.AutoSize = True
        Me.rdoFrctmo.Location = New System.Drawing.Point(143, 3)
        Me.rdoFrctmo.Name = "rdoFrctmo"
        Me.rdoFrctmo.Size = New System.Drawing.Size(95, 17)
        Me.rdoFrctmo.TabIndex = 224
        Me.rdoFrctmo.Text = "Force Transmit"
        Me.rdoFrctmo.UseVisualStyleBackColor = True
        Me.rdoFrctmo.Visible = False
        '
        'rdoChartmo
        '
        Me.rdoChartmo.AutoSize = True
        Me.rdoChartmo.Checked = True
        Me.rdoChartmo.Location = New System.Drawing.Point(16, 3)
        Me.rdoChartmo.Name = "rdoChartmo"
        Me.rdoChartmo.Size = New System.Drawing.Size(112, 17)
        Me.rdoChartmo.TabIndex = 225
        Me.rdoChartmo.TabStop = True
        Me.rdoChartmo.Text = "Character Timeout"
        Me.rdoChartmo.UseVisualStyleBackColor = True
        Me.rdoChartmo.Visible = False
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.ForeColor = System.Drawing.Color.Blue
        Me.Label49.Location = New System.Drawing.Point(15, 113)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(77, 13)
        Me.Label49.TabIndex = 220
        Me.Label49.Text = "Packet Length"
        Me.Label49.Visible = False
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label73.Location = New System.Drawing.Point(187, 111)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(32, 13)
        Me.Label73.TabIndex = 222
        Me.Label73.Text = "bytes"
        Me.Label73.Visible = False
        '
        'nudPakLen
        '
        Me.nudPakLen.Location = New System.Drawing.Point(118, 109)
        Me.nudPakLen.Maximum = New Decimal(New Integer() {64, 0, 0, 0})
        Me.nudPakLen.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudPakLen.Name = "nudPakLen"
        Me.nudPakLen.Size = New System.Drawing.Size(59, 20)
        Me.nudPakLen.TabIndex = 221
        Me.nudPakLen.Value = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudPakLen.Visible = False
        '
        'pnlPacket
        '
        Me.pnlPacket.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlPacket.Controls.Add(Me.lblPackUnit)
        Me.pnlPacket.Controls.Add(Me.lblPackHead)
        Me.pnlPacket.Controls.Add(Me.nudChrTmout)
        Me.pnlPacket.Location = New System.Drawing.Point(6, 37)
        Me.pnlPacket.Name = "pnlPacket"
        Me.pnlPacket.Size = New System.Drawing.Size(250, 29)
        Me.pnlPacket.TabIndex = 217
        '
        'lblPackUnit
        '
        Me.lblPackUnit.AutoSize = True
        Me.lblPackUnit.Location = New System.Drawing.Point(181, 8)
        Me.lblPackUnit.Name = "lblPackUnit"
        Me.lblPackUnit.Size = New System.Drawing.Size(58, 13)
        Me.lblPackUnit.TabIndex = 84
        Me.lblPackUnit.Text = "Characters"
        Me.lblPackUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPackHead
        '
        Me.lblPackHead.AutoSize = True
        Me.lblPackHead.ForeColor = System.Drawing.Color.Blue
        Me.lblPackHead.Location = New System.Drawing.Point(13, 8)
        Me.lblPackHead.Name = "lblPackHead"
        Me.lblPackHead.Size = New System.Drawing.Size(95, 13)
        Me.lblPackHead.TabIndex = 82
        Me.lblPackHead.Text = "Characters timeout"
        Me.lblPackHead.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudChrTmout
        '
        Me.nudChrTmout.DecimalPlaces = 1
        Me.nudChrTmout.Location = New System.Drawing.Point(113, 5)
        Me.nudChrTmout.Maximum = New Decimal(New Integer() {60000, 0, 0, 0})
        Me.nudChrTmout.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudChrTmout.Name = "nudChrTmout"
        Me.nudChrTmout.Size = New System.Drawing.Size(64, 20)
        Me.nudChrTmout.TabIndex = 83
        Me.nudChrTmout.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'gpbDlm
        '
        Me.gpbDlm.BackColor = System.Drawing.Color.LightSteelBlue
        Me.gpbDlm.Controls.Add(Me.cmbStripChar)
        Me.gpbDlm.Controls.Add(Me.Label45)
        Me.gpbDlm.Controls.Add(Me.Label46)
        Me.gpbDlm.Controls.Add(Me.nudDlmHex2)
        Me.gpbDlm.Controls.Add(Me.Label47)
        Me.gpbDlm.Controls.Add(Me.nudDlmHex1)
        Me.gpbDlm.Controls.Add(Me.Label48)
        Me.gpbDlm.Controls.Add(Me.radDlm12)
        Me.gpbDlm.Controls.Add(Me.radDlm1)
        Me.gpbDlm.ForeColor = System.Drawing.Color.Green
        Me.gpbDlm.Location = New System.Drawing.Point(6, 148)
        Me.gpbDlm.Name = "gpbDlm"
        Me.gpbDlm.Size = New System.Drawing.Size(250, 15)
        Me.gpbDlm.TabIndex = 216
        Me.gpbDlm.TabStop = False
        Me.gpbDlm.Text = "Delimiter"
        '
        'cmbStripChar
        '
        Me.cmbStripChar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStripChar.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbStripChar.FormattingEnabled = True
        Me.cmbStripChar.Items.AddRange(New Object() {"UnStripDelimiter", "StripDelimiter"})
        Me.cmbStripChar.Location = New System.Drawing.Point(102, 81)
        Me.cmbStripChar.Name = "cmbStripChar"
        Me.cmbStripChar.Size = New System.Drawing.Size(102, 21)
        Me.cmbStripChar.TabIndex = 204
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.ForeColor = System.Drawing.Color.Blue
        Me.Label45.Location = New System.Drawing.Point(9, 84)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(77, 13)
        Me.Label45.TabIndex = 203
        Me.Label45.Text = "Strip Character"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.ForeColor = System.Drawing.Color.Blue
        Me.Label46.Location = New System.Drawing.Point(9, 18)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(69, 13)
        Me.Label46.TabIndex = 88
        Me.Label46.Text = "Delimiter Use"
        '
        'nudDlmHex2
        '
        Me.nudDlmHex2.Hexadecimal = True
        Me.nudDlmHex2.Location = New System.Drawing.Point(102, 60)
        Me.nudDlmHex2.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudDlmHex2.Name = "nudDlmHex2"
        Me.nudDlmHex2.Size = New System.Drawing.Size(47, 20)
        Me.nudDlmHex2.TabIndex = 87
        Me.nudDlmHex2.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.ForeColor = System.Drawing.Color.Blue
        Me.Label47.Location = New System.Drawing.Point(9, 40)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(84, 13)
        Me.Label47.TabIndex = 84
        Me.Label47.Text = "Delimiter 1 (Hex)"
        '
        'nudDlmHex1
        '
        Me.nudDlmHex1.Hexadecimal = True
        Me.nudDlmHex1.Location = New System.Drawing.Point(102, 38)
        Me.nudDlmHex1.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudDlmHex1.Name = "nudDlmHex1"
        Me.nudDlmHex1.Size = New System.Drawing.Size(47, 20)
        Me.nudDlmHex1.TabIndex = 85
        Me.nudDlmHex1.Value = New Decimal(New Integer() {13, 0, 0, 0})
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.ForeColor = System.Drawing.Color.Blue
        Me.Label48.Location = New System.Drawing.Point(9, 62)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(84, 13)
        Me.Label48.TabIndex = 86
        Me.Label48.Text = "Delimiter 2 (Hex)"
        '
        'radDlm12
        '
        Me.radDlm12.AutoSize = True
        Me.radDlm12.Checked = True
        Me.radDlm12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.radDlm12.Location = New System.Drawing.Point(142, 16)
        Me.radDlm12.Name = "radDlm12"
        Me.radDlm12.Size = New System.Drawing.Size(49, 17)
        Me.radDlm12.TabIndex = 1
        Me.radDlm12.TabStop = True
        Me.radDlm12.Text = "1 && 2"
        Me.radDlm12.UseVisualStyleBackColor = True
        '
        'radDlm1
        '
        Me.radDlm1.AutoSize = True
        Me.radDlm1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.radDlm1.Location = New System.Drawing.Point(102, 16)
        Me.radDlm1.Name = "radDlm1"
        Me.radDlm1.Size = New System.Drawing.Size(34, 17)
        Me.radDlm1.TabIndex = 0
        Me.radDlm1.Text = " 1"
        Me.radDlm1.UseVisualStyleBackColor = True
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.ForeColor = System.Drawing.Color.Blue
        Me.Label74.Location = New System.Drawing.Point(15, 136)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(83, 13)
        Me.Label74.TabIndex = 223
        Me.Label74.Text = "Delimiter Control"
        '
        'radDlmDis
        '
        Me.radDlmDis.AutoSize = True
        Me.radDlmDis.ForeColor = System.Drawing.SystemColors.ControlText
        Me.radDlmDis.Location = New System.Drawing.Point(175, 134)
        Me.radDlmDis.Name = "radDlmDis"
        Me.radDlmDis.Size = New System.Drawing.Size(60, 17)
        Me.radDlmDis.TabIndex = 219
        Me.radDlmDis.Text = "Disable"
        Me.radDlmDis.UseVisualStyleBackColor = True
        '
        'radDlmEn
        '
        Me.radDlmEn.AutoSize = True
        Me.radDlmEn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.radDlmEn.Location = New System.Drawing.Point(108, 134)
        Me.radDlmEn.Name = "radDlmEn"
        Me.radDlmEn.Size = New System.Drawing.Size(58, 17)
        Me.radDlmEn.TabIndex = 218
        Me.radDlmEn.Text = "Enable"
        Me.radDlmEn.UseVisualStyleBackColor = True
        '
        'pnlIdentify
        '
        Me.pnlIdentify.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlIdentify.Controls.Add(Me.txtMduName)
        Me.pnlIdentify.Controls.Add(Me.lblModel)
        Me.pnlIdentify.Controls.Add(Me.Label5)
        Me.pnlIdentify.Controls.Add(Me.Label4)
        Me.pnlIdentify.Location = New System.Drawing.Point(4, 7)
        Me.pnlIdentify.Name = "pnlIdentify"
        Me.pnlIdentify.Size = New System.Drawing.Size(262, 59)
        Me.pnlIdentify.TabIndex = 229
        '
        'txtMduName
        '
        Me.txtMduName.Location = New System.Drawing.Point(108, 33)
        Me.txtMduName.MaxLength = 20
        Me.txtMduName.Name = "txtMduName"
        Me.txtMduName.Size = New System.Drawing.Size(145, 20)
        Me.txtMduName.TabIndex = 253
        '
        'lblModel
        '
        Me.lblModel.AutoSize = True
        Me.lblModel.ForeColor = System.Drawing.Color.Blue
        Me.lblModel.Location = New System.Drawing.Point(105, 12)
        Me.lblModel.Name = "lblModel"
        Me.lblModel.Size = New System.Drawing.Size(22, 13)
        Me.lblModel.TabIndex = 252
        Me.lblModel.Text = "- - -"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(12, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(36, 13)
        Me.Label5.TabIndex = 251
        Me.Label5.Text = "Model"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(12, 36)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 13)
        Me.Label4.TabIndex = 250
        Me.Label4.Text = "Module Name"
        '
        'gpbNetwork
        '
        Me.gpbNetwork.BackColor = System.Drawing.Color.LightSteelBlue
        Me.gpbNetwork.Controls.Add(Me.cmbScanCh)
        Me.gpbNetwork.Controls.Add(Me.nudFirmwareVerXBee)
        Me.gpbNetwork.Controls.Add(Me.pnlNetwork)
        Me.gpbNetwork.Controls.Add(Me.Label19)
        Me.gpbNetwork.Controls.Add(Me.Label15)
        Me.gpbNetwork.Controls.Add(Me.Label8)
        Me.gpbNetwork.Controls.Add(Me.nudHiPanID)
        Me.gpbNetwork.Controls.Add(Me.nudLowPanID)
        Me.gpbNetwork.Controls.Add(Me.Label9)
        Me.gpbNetwork.ForeColor = System.Drawing.Color.Black
        Me.gpbNetwork.Location = New System.Drawing.Point(272, 7)
        Me.gpbNetwork.Name = "gpbNetwork"
        Me.gpbNetwork.Size = New System.Drawing.Size(262, 131)
        Me.gpbNetwork.TabIndex = 228
        Me.gpbNetwork.TabStop = False
        Me.gpbNetwork.Text = "Network"
        '
        'cmbScanCh
        '
        Me.cmbScanCh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbScanCh.FormattingEnabled = True
        Me.cmbScanCh.Location = New System.Drawing.Point(88, 19)
        Me.cmbScanCh.Name = "cmbScanCh"
        Me.cmbScanCh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbScanCh.Size = New System.Drawing.Size(79, 21)
        Me.cmbScanCh.TabIndex = 254
        '
        'nudFirmwareVerXBee
        '
        Me.nudFirmwareVerXBee.Hexadecimal = True
        Me.nudFirmwareVerXBee.Location = New System.Drawing.Point(201, 20)
        Me.nudFirmwareVerXBee.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudFirmwareVerXBee.Name = "nudFirmwareVerXBee"
        Me.nudFirmwareVerXBee.Size = New System.Drawing.Size(46, 20)
        Me.nudFirmwareVerXBee.TabIndex = 241
        Me.nudFirmwareVerXBee.Value = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudFirmwareVerXBee.Visible = False
        '
        'pnlNetwork
        '
        Me.pnlNetwork.Controls.Add(Me.Label7)
        Me.pnlNetwork.Controls.Add(Me.Label6)
        Me.pnlNetwork.Controls.Add(Me.nudHiSerialXBee)
        Me.pnlNetwork.Controls.Add(Me.nudLowSerialXBee)
        Me.pnlNetwork.Controls.Add(Me.nudHiDesAddr)
        Me.pnlNetwork.Controls.Add(Me.nudLowDesAddr)
        Me.pnlNetwork.Location = New System.Drawing.Point(6, 70)
        Me.pnlNetwork.Name = "pnlNetwork"
        Me.pnlNetwork.Size = New System.Drawing.Size(252, 50)
        Me.pnlNetwork.TabIndex = 29
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(5, 30)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(58, 13)
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "ID Number"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(5, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 13)
        Me.Label6.TabIndex = 27
        Me.Label6.Text = "Destination"
        '
        'nudHiSerialXBee
        '
        Me.nudHiSerialXBee.Enabled = False
        Me.nudHiSerialXBee.Hexadecimal = True
        Me.nudHiSerialXBee.Location = New System.Drawing.Point(82, 28)
        Me.nudHiSerialXBee.Maximum = New Decimal(New Integer() {-1, 0, 0, 0})
        Me.nudHiSerialXBee.Name = "nudHiSerialXBee"
        Me.nudHiSerialXBee.Size = New System.Drawing.Size(79, 20)
        Me.nudHiSerialXBee.TabIndex = 26
        Me.nudHiSerialXBee.Value = New Decimal(New Integer() {-1, 0, 0, 0})
        '
        'nudLowSerialXBee
        '
        Me.nudLowSerialXBee.Enabled = False
        Me.nudLowSerialXBee.Hexadecimal = True
        Me.nudLowSerialXBee.Location = New System.Drawing.Point(166, 28)
        Me.nudLowSerialXBee.Maximum = New Decimal(New Integer() {-1, 0, 0, 0})
        Me.nudLowSerialXBee.Name = "nudLowSerialXBee"
        Me.nudLowSerialXBee.Size = New System.Drawing.Size(79, 20)
        Me.nudLowSerialXBee.TabIndex = 25
        Me.nudLowSerialXBee.Value = New Decimal(New Integer() {-1, 0, 0, 0})
        '
        'nudHiDesAddr
        '
        Me.nudHiDesAddr.Hexadecimal = True
        Me.nudHiDesAddr.Location = New System.Drawing.Point(82, 3)
        Me.nudHiDesAddr.Maximum = New Decimal(New Integer() {-1, 0, 0, 0})
        Me.nudHiDesAddr.Name = "nudHiDesAddr"
        Me.nudHiDesAddr.Size = New System.Drawing.Size(79, 20)
        Me.nudHiDesAddr.TabIndex = 24
        Me.nudHiDesAddr.Value = New Decimal(New Integer() {-1, 0, 0, 0})
        '
        'nudLowDesAddr
        '
        Me.nudLowDesAddr.Hexadecimal = True
        Me.nudLowDesAddr.Location = New System.Drawing.Point(166, 3)
        Me.nudLowDesAddr.Maximum = New Decimal(New Integer() {-1, 0, 0, 0})
        Me.nudLowDesAddr.Name = "nudLowDesAddr"
        Me.nudLowDesAddr.Size = New System.Drawing.Size(79, 20)
        Me.nudLowDesAddr.TabIndex = 23
        Me.nudLowDesAddr.Value = New Decimal(New Integer() {-1, 0, 0, 0})
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(170, 48)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(26, 13)
        Me.Label19.TabIndex = 28
        Me.Label19.Text = "Hex"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Blue
        Me.Label15.Location = New System.Drawing.Point(11, 22)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(73, 13)
        Me.Label15.TabIndex = 27
        Me.Label15.Text = "Scan channel"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.Location = New System.Drawing.Point(11, 48)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 13)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "Pan ID"
        '
        'nudHiPanID
        '
        Me.nudHiPanID.Enabled = False
        Me.nudHiPanID.Hexadecimal = True
        Me.nudHiPanID.Location = New System.Drawing.Point(201, 46)
        Me.nudHiPanID.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudHiPanID.Name = "nudHiPanID"
        Me.nudHiPanID.Size = New System.Drawing.Size(46, 20)
        Me.nudHiPanID.TabIndex = 20
        Me.nudHiPanID.Value = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudHiPanID.Visible = False
        '
        'nudLowPanID
        '
        Me.nudLowPanID.Hexadecimal = True
        Me.nudLowPanID.Location = New System.Drawing.Point(88, 46)
        Me.nudLowPanID.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudLowPanID.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLowPanID.Name = "nudLowPanID"
        Me.nudLowPanID.Size = New System.Drawing.Size(79, 20)
        Me.nudLowPanID.TabIndex = 19
        Me.nudLowPanID.Value = New Decimal(New Integer() {65535, 0, 0, 0})
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(170, 22)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(49, 13)
        Me.Label9.TabIndex = 242
        Me.Label9.Text = "Firmware"
        Me.Label9.Visible = False
        '
        'gpbSerial
        '
        Me.gpbSerial.BackColor = System.Drawing.Color.LightSteelBlue
        Me.gpbSerial.Controls.Add(Me.Label36)
        Me.gpbSerial.Controls.Add(Me.cmbBaudRate)
        Me.gpbSerial.Controls.Add(Me.cmbDataBit)
        Me.gpbSerial.Controls.Add(Me.cmbParity)
        Me.gpbSerial.Controls.Add(Me.cmbStopBit)
        Me.gpbSerial.Controls.Add(Me.Label39)
        Me.gpbSerial.Controls.Add(Me.Label40)
        Me.gpbSerial.Controls.Add(Me.Label44)
        Me.gpbSerial.ForeColor = System.Drawing.Color.Black
        Me.gpbSerial.Location = New System.Drawing.Point(4, 142)
        Me.gpbSerial.Name = "gpbSerial"
        Me.gpbSerial.Size = New System.Drawing.Size(530, 60)
        Me.gpbSerial.TabIndex = 225
        Me.gpbSerial.TabStop = False
        Me.gpbSerial.Text = "Serial"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.ForeColor = System.Drawing.Color.Blue
        Me.Label36.Location = New System.Drawing.Point(14, 27)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(58, 13)
        Me.Label36.TabIndex = 90
        Me.Label36.Text = "Baud Rate"
        '
        'cmbBaudRate
        '
        Me.cmbBaudRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBaudRate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbBaudRate.FormattingEnabled = True
        Me.cmbBaudRate.Items.AddRange(New Object() {"4800", "9600", "19200", "38400", "57600", "115200"})
        Me.cmbBaudRate.Location = New System.Drawing.Point(75, 23)
        Me.cmbBaudRate.Name = "cmbBaudRate"
        Me.cmbBaudRate.Size = New System.Drawing.Size(74, 21)
        Me.cmbBaudRate.TabIndex = 86
        '
        'cmbDataBit
        '
        Me.cmbDataBit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDataBit.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbDataBit.FormattingEnabled = True
        Me.cmbDataBit.Items.AddRange(New Object() {"7 Bit", "8 Bit"})
        Me.cmbDataBit.Location = New System.Drawing.Point(335, 23)
        Me.cmbDataBit.Name = "cmbDataBit"
        Me.cmbDataBit.Size = New System.Drawing.Size(59, 21)
        Me.cmbDataBit.TabIndex = 87
        '
        'cmbParity
        '
        Me.cmbParity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbParity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbParity.FormattingEnabled = True
        Me.cmbParity.Items.AddRange(New Object() {"None", "Odd", "Even"})
        Me.cmbParity.Location = New System.Drawing.Point(204, 23)
        Me.cmbParity.Name = "cmbParity"
        Me.cmbParity.Size = New System.Drawing.Size(59, 21)
        Me.cmbParity.TabIndex = 88
        '
        'cmbStopBit
        '
        Me.cmbStopBit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStopBit.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbStopBit.FormattingEnabled = True
        Me.cmbStopBit.Items.AddRange(New Object() {"1 Bit", "2 Bit"})
        Me.cmbStopBit.Location = New System.Drawing.Point(459, 23)
        Me.cmbStopBit.Name = "cmbStopBit"
        Me.cmbStopBit.Size = New System.Drawing.Size(59, 21)
        Me.cmbStopBit.TabIndex = 89
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.ForeColor = System.Drawing.Color.Blue
        Me.Label39.Location = New System.Drawing.Point(411, 27)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(44, 13)
        Me.Label39.TabIndex = 93
        Me.Label39.Text = "Stop Bit"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.ForeColor = System.Drawing.Color.Blue
        Me.Label40.Location = New System.Drawing.Point(281, 27)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(50, 13)
        Me.Label40.TabIndex = 91
        Me.Label40.Text = "Data Bits"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.ForeColor = System.Drawing.Color.Blue
        Me.Label44.Location = New System.Drawing.Point(168, 27)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(33, 13)
        Me.Label44.TabIndex = 92
        Me.Label44.Text = "Parity"
        '
        'tbpDebug
        '
        Me.tbpDebug.Controls.Add(Me.btnClear)
        Me.tbpDebug.Controls.Add(Me.btnSend)
        Me.tbpDebug.Controls.Add(Me.txtSend)
        Me.tbpDebug.Controls.Add(Me.txtRead)
        Me.tbpDebug.Location = New System.Drawing.Point(4, 4)
        Me.tbpDebug.Name = "tbpDebug"
        Me.tbpDebug.Size = New System.Drawing.Size(536, 208)
        Me.tbpDebug.TabIndex = 7
        Me.tbpDebug.Text = "Debug"
        Me.tbpDebug.UseVisualStyleBackColor = True
        '
        'btnClear
        '
        Me.btnClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClear.Location = New System.Drawing.Point(482, 178)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(49, 23)
        Me.btnClear.TabIndex = 13
        Me.btnClear.Text = "Clear"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'btnSend
        '
        Me.btnSend.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSend.Enabled = False
        Me.btnSend.Location = New System.Drawing.Point(436, 178)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(49, 23)
        Me.btnSend.TabIndex = 12
        Me.btnSend.Text = "Send"
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'txtSend
        '
        Me.txtSend.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSend.Location = New System.Drawing.Point(3, 180)
        Me.txtSend.Name = "txtSend"
        Me.txtSend.Size = New System.Drawing.Size(418, 20)
        Me.txtSend.TabIndex = 10
        '
        'txtRead
        '
        Me.txtRead.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRead.Location = New System.Drawing.Point(3, 3)
        Me.txtRead.Multiline = True
        Me.txtRead.Name = "txtRead"
        Me.txtRead.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtRead.Size = New System.Drawing.Size(528, 171)
        Me.txtRead.TabIndex = 9
        '
        'tspTool
        '
        Me.tspTool.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbUsbWr, Me.tsbUsbRd, Me.ToolStripSeparator4, Me.tsbUsbRe, Me.ToolStripSeparator5, Me.tsbWizard, Me.ToolStripSeparator3, Me.ToolStripLabel1, Me.tspCmbComm, Me.tsbUsbCon, Me.tsbOpenNetwork, Me.tsbUsbSave})
        Me.tspTool.Location = New System.Drawing.Point(0, 24)
        Me.tspTool.Name = "tspTool"
        Me.tspTool.Size = New System.Drawing.Size(548, 25)
        Me.tspTool.TabIndex = 80
        Me.tspTool.Text = "ToolStrip1"
        '
        'tsbUsbWr
        '
        Me.tsbUsbWr.Enabled = False
        Me.tsbUsbWr.Image = CType(resources.GetObject("tsbUsbWr.Image"), System.Drawing.Image)
        Me.tsbUsbWr.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbUsbWr.Name = "tsbUsbWr"
        Me.tsbUsbWr.Size = New System.Drawing.Size(55, 22)
        Me.tsbUsbWr.Text = "Write"
        Me.tsbUsbWr.ToolTipText = "Write Module Configuration"
        '
        'tsbUsbRd
        '
        Me.tsbUsbRd.Enabled = False
        Me.tsbUsbRd.Image = CType(resources.GetObject("tsbUsbRd.Image"), System.Drawing.Image)
        Me.tsbUsbRd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbUsbRd.Name = "tsbUsbRd"
        Me.tsbUsbRd.Size = New System.Drawing.Size(53, 22)
        Me.tsbUsbRd.Text = "Read"
        Me.tsbUsbRd.ToolTipText = "Read Module Configuration"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'tsbUsbRe
        '
        Me.tsbUsbRe.Enabled = False
        Me.tsbUsbRe.Image = CType(resources.GetObject("tsbUsbRe.Image"), System.Drawing.Image)
        Me.tsbUsbRe.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbUsbRe.Name = "tsbUsbRe"
        Me.tsbUsbRe.Size = New System.Drawing.Size(65, 22)
        Me.tsbUsbRe.Text = "Reboot"
        Me.tsbUsbRe.ToolTipText = "Reboot Module"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'tsbWizard
        '
        Me.tsbWizard.Image = CType(resources.GetObject("tsbWizard.Image"), System.Drawing.Image)
        Me.tsbWizard.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbWizard.Name = "tsbWizard"
        Me.tsbWizard.Size = New System.Drawing.Size(96, 22)
        Me.tsbWizard.Text = "Setup Wizard"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(35, 22)
        Me.ToolStripLabel1.Text = "Port :"
        '
        'tspCmbComm
        '
        Me.tspCmbComm.BackColor = System.Drawing.SystemColors.Window
        Me.tspCmbComm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tspCmbComm.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.tspCmbComm.Name = "tspCmbComm"
        Me.tspCmbComm.Size = New System.Drawing.Size(75, 25)
        '
        'tsbUsbCon
        '
        Me.tsbUsbCon.Image = CType(resources.GetObject("tsbUsbCon.Image"), System.Drawing.Image)
        Me.tsbUsbCon.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbUsbCon.Name = "tsbUsbCon"
        Me.tsbUsbCon.Size = New System.Drawing.Size(72, 22)
        Me.tsbUsbCon.Text = "Connect"
        '
        'tsbOpenNetwork
        '
        Me.tsbOpenNetwork.Image = CType(resources.GetObject("tsbOpenNetwork.Image"), System.Drawing.Image)
        Me.tsbOpenNetwork.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOpenNetwork.Name = "tsbOpenNetwork"
        Me.tsbOpenNetwork.Size = New System.Drawing.Size(56, 20)
        Me.tsbOpenNetwork.Text = "Open"
        Me.tsbOpenNetwork.ToolTipText = "Open Network File"
        Me.tsbOpenNetwork.Visible = False
        '
        'tsbUsbSave
        '
        Me.tsbUsbSave.Image = CType(resources.GetObject("tsbUsbSave.Image"), System.Drawing.Image)
        Me.tsbUsbSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbUsbSave.Name = "tsbUsbSave"
        Me.tsbUsbSave.Size = New System.Drawing.Size(51, 22)
        Me.tsbUsbSave.Text = "Save"
        Me.tsbUsbSave.ToolTipText = "Save  File Configuration"
        Me.tsbUsbSave.Visible = False
        '
        'tmrClr
        '
        Me.tmrClr.Interval = 2000
        '
        'SerialPort1
        '
        Me.SerialPort1.DtrEnable = True
        Me.SerialPort1.RtsEnable = True
        '
        'sfdNetwork
        '
        Me.sfdNetwork.FileName = "*.xml"
        '
        'ofdlNetwork
        '
        Me.ofdlNetwork.FileName = "NetworkFile"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(548, 283)
        Me.Controls.Add(Me.ToolStripStatusLabel2)
        Me.Controls.Add(Me.pnlBase)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        Me.spcIOConf.Panel1.ResumeLayout(False)
        Me.spcIOConf.Panel1.PerformLayout()
        Me.spcIOConf.Panel2.ResumeLayout(False)
        Me.spcIOConf.ResumeLayout(False)
        Me.tabIOType.ResumeLayout(False)
        Me.tpgAi.ResumeLayout(False)
        Me.tpgAi.PerformLayout()
        CType(Me.nudAiPoint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpgDi.ResumeLayout(False)
        Me.tpgDi.PerformLayout()
        Me.tpgDo.ResumeLayout(False)
        Me.tpgDo.PerformLayout()
        Me.tpgCt.ResumeLayout(False)
        Me.tpgCt.PerformLayout()
        CType(Me.nudCtPoint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStripStatusLabel2.ResumeLayout(False)
        Me.ToolStripStatusLabel2.PerformLayout()
        Me.msp1.ResumeLayout(False)
        Me.msp1.PerformLayout()
        Me.pnlBase.ResumeLayout(False)
        Me.pnlBase.PerformLayout()
        Me.tbcCfg.ResumeLayout(False)
        Me.tbpMain.ResumeLayout(False)
        Me.gpbPackCtrl.ResumeLayout(False)
        Me.gpbPackCtrl.PerformLayout()
        Me.pnlMode.ResumeLayout(False)
        Me.pnlMode.PerformLayout()
        CType(Me.nudPakLen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPacket.ResumeLayout(False)
        Me.pnlPacket.PerformLayout()
        CType(Me.nudChrTmout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpbDlm.ResumeLayout(False)
        Me.gpbDlm.PerformLayout()
        CType(Me.nudDlmHex2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDlmHex1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlIdentify.ResumeLayout(False)
        Me.pnlIdentify.PerformLayout()
        Me.gpbNetwork.ResumeLayout(False)
        Me.gpbNetwork.PerformLayout()
        CType(Me.nudFirmwareVerXBee, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlNetwork.ResumeLayout(False)
        Me.pnlNetwork.PerformLayout()
        CType(Me.nudHiSerialXBee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLowSerialXBee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHiDesAddr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLowDesAddr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHiPanID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLowPanID, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpbSerial.ResumeLayout(False)
        Me.gpbSerial.PerformLayout()
        Me.tbpDebug.ResumeLayout(False)
        Me.tbpDebug.PerformLayout()
        Me.tspTool.ResumeLayout(False)
        Me.tspTool.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region


End Class
