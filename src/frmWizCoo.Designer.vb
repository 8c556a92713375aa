<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWizCoo
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.pnlIdentify = New System.Windows.Forms.Panel()
        Me.txtMduName = New System.Windows.Forms.TextBox()
        Me.lblModel = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.gpbNetwork = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.nudScanCh = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.nudHiPanID = New System.Windows.Forms.NumericUpDown()
        Me.nudLowPanID = New System.Windows.Forms.NumericUpDown()
        Me.nudHiSerialXBee = New System.Windows.Forms.NumericUpDown()
        Me.nudLowSerialXBee = New System.Windows.Forms.NumericUpDown()
        Me.nudHiDesAddr = New System.Windows.Forms.NumericUpDown()
        Me.nudLowDesAddr = New System.Windows.Forms.NumericUpDown()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.gpbPackCtrl = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rdoFrctmo = New System.Windows.Forms.RadioButton()
        Me.rdoChartmo = New System.Windows.Forms.RadioButton()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.nudPakLen = New System.Windows.Forms.NumericUpDown()
        Me.pnlPacket = New System.Windows.Forms.Panel()
        Me.lblPackUnit = New System.Windows.Forms.Label()
        Me.lblPackHead = New System.Windows.Forms.Label()
        Me.nudChrTmout = New System.Windows.Forms.NumericUpDown()
        Me.gpbDlm = New System.Windows.Forms.GroupBox()
        Me.cmbStripChar = New System.Windows.Forms.ComboBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.nudDlmHex2 = New System.Windows.Forms.NumericUpDown()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.nudDlmHex1 = New System.Windows.Forms.NumericUpDown()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.radDlm12 = New System.Windows.Forms.RadioButton()
        Me.radDlm1 = New System.Windows.Forms.RadioButton()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.radDlmDis = New System.Windows.Forms.RadioButton()
        Me.radDlmEn = New System.Windows.Forms.RadioButton()
        Me.gpbSerial = New System.Windows.Forms.GroupBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.cmbBaudRate = New System.Windows.Forms.ComboBox()
        Me.cmbDataBit = New System.Windows.Forms.ComboBox()
        Me.cmbParity = New System.Windows.Forms.ComboBox()
        Me.cmbStopBit = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.nudFirmwareVerXBee = New System.Windows.Forms.NumericUpDown()
        Me.pnlBase.SuspendLayout()
        Me.pnlIdentify.SuspendLayout()
        Me.gpbNetwork.SuspendLayout()
        CType(Me.nudScanCh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHiPanID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLowPanID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHiSerialXBee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLowSerialXBee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHiDesAddr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLowDesAddr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpbPackCtrl.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.nudPakLen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPacket.SuspendLayout()
        CType(Me.nudChrTmout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpbDlm.SuspendLayout()
        CType(Me.nudDlmHex2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDlmHex1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpbSerial.SuspendLayout()
        CType(Me.nudFirmwareVerXBee, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.BackColor = System.Drawing.Color.CornflowerBlue
        Me.pnlBase.Controls.Add(Me.pnlIdentify)
        Me.pnlBase.Controls.Add(Me.gpbNetwork)
        Me.pnlBase.Controls.Add(Me.btnNext)
        Me.pnlBase.Controls.Add(Me.btnClose)
        Me.pnlBase.Controls.Add(Me.gpbPackCtrl)
        Me.pnlBase.Controls.Add(Me.gpbSerial)
        Me.pnlBase.Controls.Add(Me.Label9)
        Me.pnlBase.Controls.Add(Me.nudFirmwareVerXBee)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(541, 238)
        Me.pnlBase.TabIndex = 0
        '
        'pnlIdentify
        '
        Me.pnlIdentify.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlIdentify.Controls.Add(Me.txtMduName)
        Me.pnlIdentify.Controls.Add(Me.lblModel)
        Me.pnlIdentify.Controls.Add(Me.Label5)
        Me.pnlIdentify.Controls.Add(Me.Label4)
        Me.pnlIdentify.Location = New System.Drawing.Point(6, 8)
        Me.pnlIdentify.Name = "pnlIdentify"
        Me.pnlIdentify.Size = New System.Drawing.Size(262, 59)
        Me.pnlIdentify.TabIndex = 240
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
        Me.gpbNetwork.Controls.Add(Me.Label19)
        Me.gpbNetwork.Controls.Add(Me.Label15)
        Me.gpbNetwork.Controls.Add(Me.nudScanCh)
        Me.gpbNetwork.Controls.Add(Me.Label8)
        Me.gpbNetwork.Controls.Add(Me.Label7)
        Me.gpbNetwork.Controls.Add(Me.Label6)
        Me.gpbNetwork.Controls.Add(Me.nudHiPanID)
        Me.gpbNetwork.Controls.Add(Me.nudLowPanID)
        Me.gpbNetwork.Controls.Add(Me.nudHiSerialXBee)
        Me.gpbNetwork.Controls.Add(Me.nudLowSerialXBee)
        Me.gpbNetwork.Controls.Add(Me.nudHiDesAddr)
        Me.gpbNetwork.Controls.Add(Me.nudLowDesAddr)
        Me.gpbNetwork.ForeColor = System.Drawing.Color.Black
        Me.gpbNetwork.Location = New System.Drawing.Point(274, 8)
        Me.gpbNetwork.Name = "gpbNetwork"
        Me.gpbNetwork.Size = New System.Drawing.Size(262, 141)
        Me.gpbNetwork.TabIndex = 231
        Me.gpbNetwork.TabStop = False
        Me.gpbNetwork.Text = "Network"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(172, 43)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(26, 13)
        Me.Label19.TabIndex = 29
        Me.Label19.Text = "Hex"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Blue
        Me.Label15.Location = New System.Drawing.Point(13, 20)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(73, 13)
        Me.Label15.TabIndex = 27
        Me.Label15.Text = "Scan channel"
        '
        'nudScanCh
        '
        Me.nudScanCh.Location = New System.Drawing.Point(92, 18)
        Me.nudScanCh.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.nudScanCh.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudScanCh.Name = "nudScanCh"
        Me.nudScanCh.Size = New System.Drawing.Size(74, 20)
        Me.nudScanCh.TabIndex = 26
        Me.nudScanCh.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.Location = New System.Drawing.Point(13, 43)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 13)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "Pan ID"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(13, 89)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(58, 13)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "ID Number"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(13, 66)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 13)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Destination"
        '
        'nudHiPanID
        '
        Me.nudHiPanID.Enabled = False
        Me.nudHiPanID.Hexadecimal = True
        Me.nudHiPanID.Location = New System.Drawing.Point(204, 41)
        Me.nudHiPanID.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudHiPanID.Name = "nudHiPanID"
        Me.nudHiPanID.Size = New System.Drawing.Size(45, 20)
        Me.nudHiPanID.TabIndex = 20
        Me.nudHiPanID.Value = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudHiPanID.Visible = False
        '
        'nudLowPanID
        '
        Me.nudLowPanID.Hexadecimal = True
        Me.nudLowPanID.Location = New System.Drawing.Point(92, 41)
        Me.nudLowPanID.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudLowPanID.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLowPanID.Name = "nudLowPanID"
        Me.nudLowPanID.Size = New System.Drawing.Size(74, 20)
        Me.nudLowPanID.TabIndex = 19
        Me.nudLowPanID.Value = New Decimal(New Integer() {65535, 0, 0, 0})
        '
        'nudHiSerialXBee
        '
        Me.nudHiSerialXBee.Enabled = False
        Me.nudHiSerialXBee.Hexadecimal = True
        Me.nudHiSerialXBee.Location = New System.Drawing.Point(92, 87)
        Me.nudHiSerialXBee.Maximum = New Decimal(New Integer() {-1, 0, 0, 0})
        Me.nudHiSerialXBee.Name = "nudHiSerialXBee"
        Me.nudHiSerialXBee.Size = New System.Drawing.Size(74, 20)
        Me.nudHiSerialXBee.TabIndex = 18
        Me.nudHiSerialXBee.Value = New Decimal(New Integer() {-1, 0, 0, 0})
        '
        'nudLowSerialXBee
        '
        Me.nudLowSerialXBee.Enabled = False
        Me.nudLowSerialXBee.Hexadecimal = True
        Me.nudLowSerialXBee.Location = New System.Drawing.Point(175, 86)
        Me.nudLowSerialXBee.Maximum = New Decimal(New Integer() {-1, 0, 0, 0})
        Me.nudLowSerialXBee.Name = "nudLowSerialXBee"
        Me.nudLowSerialXBee.Size = New System.Drawing.Size(74, 20)
        Me.nudLowSerialXBee.TabIndex = 17
        Me.nudLowSerialXBee.Value = New Decimal(New Integer() {-1, 0, 0, 0})
        '
        'nudHiDesAddr
        '
        Me.nudHiDesAddr.Hexadecimal = True
        Me.nudHiDesAddr.Location = New System.Drawing.Point(92, 64)
        Me.nudHiDesAddr.Maximum = New Decimal(New Integer() {-1, 0, 0, 0})
        Me.nudHiDesAddr.Name = "nudHiDesAddr"
        Me.nudHiDesAddr.Size = New System.Drawing.Size(74, 20)
        Me.nudHiDesAddr.TabIndex = 16
        Me.nudHiDesAddr.Value = New Decimal(New Integer() {-1, 0, 0, 0})
        '
        'nudLowDesAddr
        '
        Me.nudLowDesAddr.Hexadecimal = True
        Me.nudLowDesAddr.Location = New System.Drawing.Point(175, 64)
        Me.nudLowDesAddr.Maximum = New Decimal(New Integer() {-1, 0, 0, 0})
        Me.nudLowDesAddr.Name = "nudLowDesAddr"
        Me.nudLowDesAddr.Size = New System.Drawing.Size(74, 20)
        Me.nudLowDesAddr.TabIndex = 15
        Me.nudLowDesAddr.Value = New Decimal(New Integer() {-1, 0, 0, 0})
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(455, 208)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(75, 23)
        Me.btnNext.TabIndex = 92
        Me.btnNext.Text = "Next >>"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Abort
        Me.btnClose.Location = New System.Drawing.Point(359, 208)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 91
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'gpbPackCtrl
        '
        Me.gpbPackCtrl.BackColor = System.Drawing.Color.LightSteelBlue
        Me.gpbPackCtrl.Controls.Add(Me.Panel1)
        Me.gpbPackCtrl.Controls.Add(Me.Label49)
        Me.gpbPackCtrl.Controls.Add(Me.Label73)
        Me.gpbPackCtrl.Controls.Add(Me.nudPakLen)
        Me.gpbPackCtrl.Controls.Add(Me.pnlPacket)
        Me.gpbPackCtrl.Controls.Add(Me.gpbDlm)
        Me.gpbPackCtrl.Controls.Add(Me.Label74)
        Me.gpbPackCtrl.Controls.Add(Me.radDlmDis)
        Me.gpbPackCtrl.Controls.Add(Me.radDlmEn)
        Me.gpbPackCtrl.ForeColor = System.Drawing.Color.Black
        Me.gpbPackCtrl.Location = New System.Drawing.Point(6, 72)
        Me.gpbPackCtrl.Name = "gpbPackCtrl"
        Me.gpbPackCtrl.Size = New System.Drawing.Size(262, 77)
        Me.gpbPackCtrl.TabIndex = 239
        Me.gpbPackCtrl.TabStop = False
        Me.gpbPackCtrl.Text = "Packet Control"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rdoFrctmo)
        Me.Panel1.Controls.Add(Me.rdoChartmo)
        Me.Panel1.Location = New System.Drawing.Point(6, 14)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(250, 22)
        Me.Panel1.TabIndex = 224
        '
        'rdoFrctmo
        '
        Me.rdoFrctmo.AutoSize = True
        Me.rdoFrctmo.Location = New System.Drawing.Point(146, 3)
        Me.rdoFrctmo.Name = "rdoFrctmo"
        Me.rdoFrctmo.Size = New System.Drawing.Size(95, 17)
        Me.rdoFrctmo.TabIndex = 1
        Me.rdoFrctmo.Text = "Force Transmit"
        Me.rdoFrctmo.UseVisualStyleBackColor = True
        '
        'rdoChartmo
        '
        Me.rdoChartmo.AutoSize = True
        Me.rdoChartmo.Checked = True
        Me.rdoChartmo.Location = New System.Drawing.Point(16, 3)
        Me.rdoChartmo.Name = "rdoChartmo"
        Me.rdoChartmo.Size = New System.Drawing.Size(112, 17)
        Me.rdoChartmo.TabIndex = 0
        Me.rdoChartmo.TabStop = True
        Me.rdoChartmo.Text = "Character Timeout"
        Me.rdoChartmo.UseVisualStyleBackColor = True
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.ForeColor = System.Drawing.Color.Blue
        Me.Label49.Location = New System.Drawing.Point(15, 127)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(77, 13)
        Me.Label49.TabIndex = 220
        Me.Label49.Text = "Packet Length"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label73.Location = New System.Drawing.Point(193, 127)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(32, 13)
        Me.Label73.TabIndex = 222
        Me.Label73.Text = "bytes"
        '
        'nudPakLen
        '
        Me.nudPakLen.Location = New System.Drawing.Point(116, 125)
        Me.nudPakLen.Maximum = New Decimal(New Integer() {64, 0, 0, 0})
        Me.nudPakLen.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudPakLen.Name = "nudPakLen"
        Me.nudPakLen.Size = New System.Drawing.Size(59, 20)
        Me.nudPakLen.TabIndex = 221
        Me.nudPakLen.Value = New Decimal(New Integer() {64, 0, 0, 0})
        '
        'pnlPacket
        '
        Me.pnlPacket.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlPacket.Controls.Add(Me.lblPackUnit)
        Me.pnlPacket.Controls.Add(Me.lblPackHead)
        Me.pnlPacket.Controls.Add(Me.nudChrTmout)
        Me.pnlPacket.Location = New System.Drawing.Point(6, 40)
        Me.pnlPacket.Name = "pnlPacket"
        Me.pnlPacket.Size = New System.Drawing.Size(250, 30)
        Me.pnlPacket.TabIndex = 217
        '
        'lblPackUnit
        '
        Me.lblPackUnit.AutoSize = True
        Me.lblPackUnit.Location = New System.Drawing.Point(183, 8)
        Me.lblPackUnit.Name = "lblPackUnit"
        Me.lblPackUnit.Size = New System.Drawing.Size(57, 13)
        Me.lblPackUnit.TabIndex = 85
        Me.lblPackUnit.Text = "characters"
        '
        'lblPackHead
        '
        Me.lblPackHead.AutoSize = True
        Me.lblPackHead.ForeColor = System.Drawing.Color.Blue
        Me.lblPackHead.Location = New System.Drawing.Point(9, 8)
        Me.lblPackHead.Name = "lblPackHead"
        Me.lblPackHead.Size = New System.Drawing.Size(95, 13)
        Me.lblPackHead.TabIndex = 82
        Me.lblPackHead.Text = "Characters timeout"
        '
        'nudChrTmout
        '
        Me.nudChrTmout.DecimalPlaces = 1
        Me.nudChrTmout.Location = New System.Drawing.Point(110, 5)
        Me.nudChrTmout.Maximum = New Decimal(New Integer() {60000, 0, 0, 0})
        Me.nudChrTmout.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudChrTmout.Name = "nudChrTmout"
        Me.nudChrTmout.Size = New System.Drawing.Size(59, 20)
        Me.nudChrTmout.TabIndex = 83
        Me.nudChrTmout.Value = New Decimal(New Integer() {35, 0, 0, 65536})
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
        Me.gpbDlm.Location = New System.Drawing.Point(6, 170)
        Me.gpbDlm.Name = "gpbDlm"
        Me.gpbDlm.Size = New System.Drawing.Size(250, 10)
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
        Me.radDlm12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.radDlm12.Location = New System.Drawing.Point(142, 16)
        Me.radDlm12.Name = "radDlm12"
        Me.radDlm12.Size = New System.Drawing.Size(49, 17)
        Me.radDlm12.TabIndex = 1
        Me.radDlm12.Text = "1 && 2"
        Me.radDlm12.UseVisualStyleBackColor = True
        '
        'radDlm1
        '
        Me.radDlm1.AutoSize = True
        Me.radDlm1.Checked = True
        Me.radDlm1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.radDlm1.Location = New System.Drawing.Point(102, 16)
        Me.radDlm1.Name = "radDlm1"
        Me.radDlm1.Size = New System.Drawing.Size(34, 17)
        Me.radDlm1.TabIndex = 0
        Me.radDlm1.TabStop = True
        Me.radDlm1.Text = " 1"
        Me.radDlm1.UseVisualStyleBackColor = True
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.ForeColor = System.Drawing.Color.Blue
        Me.Label74.Location = New System.Drawing.Point(15, 152)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(83, 13)
        Me.Label74.TabIndex = 223
        Me.Label74.Text = "Delimiter Control"
        '
        'radDlmDis
        '
        Me.radDlmDis.AutoSize = True
        Me.radDlmDis.Checked = True
        Me.radDlmDis.ForeColor = System.Drawing.SystemColors.ControlText
        Me.radDlmDis.Location = New System.Drawing.Point(175, 150)
        Me.radDlmDis.Name = "radDlmDis"
        Me.radDlmDis.Size = New System.Drawing.Size(60, 17)
        Me.radDlmDis.TabIndex = 219
        Me.radDlmDis.TabStop = True
        Me.radDlmDis.Text = "Disable"
        Me.radDlmDis.UseVisualStyleBackColor = True
        '
        'radDlmEn
        '
        Me.radDlmEn.AutoSize = True
        Me.radDlmEn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.radDlmEn.Location = New System.Drawing.Point(108, 150)
        Me.radDlmEn.Name = "radDlmEn"
        Me.radDlmEn.Size = New System.Drawing.Size(58, 17)
        Me.radDlmEn.TabIndex = 218
        Me.radDlmEn.Text = "Enable"
        Me.radDlmEn.UseVisualStyleBackColor = True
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
        Me.gpbSerial.Location = New System.Drawing.Point(6, 154)
        Me.gpbSerial.Name = "gpbSerial"
        Me.gpbSerial.Size = New System.Drawing.Size(530, 51)
        Me.gpbSerial.TabIndex = 229
        Me.gpbSerial.TabStop = False
        Me.gpbSerial.Text = "Serial"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.ForeColor = System.Drawing.Color.Blue
        Me.Label36.Location = New System.Drawing.Point(13, 22)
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
        Me.cmbBaudRate.Location = New System.Drawing.Point(74, 19)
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
        Me.cmbDataBit.Location = New System.Drawing.Point(217, 19)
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
        Me.cmbParity.Location = New System.Drawing.Point(331, 19)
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
        Me.cmbStopBit.Location = New System.Drawing.Point(457, 19)
        Me.cmbStopBit.Name = "cmbStopBit"
        Me.cmbStopBit.Size = New System.Drawing.Size(59, 21)
        Me.cmbStopBit.TabIndex = 89
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.ForeColor = System.Drawing.Color.Blue
        Me.Label39.Location = New System.Drawing.Point(407, 22)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(44, 13)
        Me.Label39.TabIndex = 93
        Me.Label39.Text = "Stop Bit"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.ForeColor = System.Drawing.Color.Blue
        Me.Label40.Location = New System.Drawing.Point(161, 22)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(50, 13)
        Me.Label40.TabIndex = 91
        Me.Label40.Text = "Data Bits"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.ForeColor = System.Drawing.Color.Blue
        Me.Label44.Location = New System.Drawing.Point(292, 22)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(33, 13)
        Me.Label44.TabIndex = 92
        Me.Label44.Text = "Parity"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(23, 208)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(86, 13)
        Me.Label9.TabIndex = 238
        Me.Label9.Text = "Firmware version"
        Me.Label9.Visible = False
        '
        'nudFirmwareVerXBee
        '
        Me.nudFirmwareVerXBee.Hexadecimal = True
        Me.nudFirmwareVerXBee.Location = New System.Drawing.Point(115, 208)
        Me.nudFirmwareVerXBee.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudFirmwareVerXBee.Name = "nudFirmwareVerXBee"
        Me.nudFirmwareVerXBee.Size = New System.Drawing.Size(74, 20)
        Me.nudFirmwareVerXBee.TabIndex = 237
        Me.nudFirmwareVerXBee.Value = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudFirmwareVerXBee.Visible = False
        '
        'frmWizCoo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(541, 238)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlBase)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximumSize = New System.Drawing.Size(557, 308)
        Me.Name = "frmWizCoo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Wizard Config Coordinator"
        Me.pnlBase.ResumeLayout(False)
        Me.pnlBase.PerformLayout()
        Me.pnlIdentify.ResumeLayout(False)
        Me.pnlIdentify.PerformLayout()
        Me.gpbNetwork.ResumeLayout(False)
        Me.gpbNetwork.PerformLayout()
        CType(Me.nudScanCh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHiPanID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLowPanID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHiSerialXBee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLowSerialXBee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHiDesAddr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLowDesAddr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpbPackCtrl.ResumeLayout(False)
        Me.gpbPackCtrl.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.nudPakLen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPacket.ResumeLayout(False)
        Me.pnlPacket.PerformLayout()
        CType(Me.nudChrTmout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpbDlm.ResumeLayout(False)
        Me.gpbDlm.PerformLayout()
        CType(Me.nudDlmHex2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDlmHex1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpbSerial.ResumeLayout(False)
        Me.gpbSerial.PerformLayout()
        CType(Me.nudFirmwareVerXBee, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents gpbNetwork As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents nudScanCh As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents nudHiPanID As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLowPanID As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudHiSerialXBee As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLowSerialXBee As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudHiDesAddr As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLowDesAddr As System.Windows.Forms.NumericUpDown
    Friend WithEvents gpbSerial As System.Windows.Forms.GroupBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents cmbBaudRate As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDataBit As System.Windows.Forms.ComboBox
    Friend WithEvents cmbParity As System.Windows.Forms.ComboBox
    Friend WithEvents cmbStopBit As System.Windows.Forms.ComboBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents nudFirmwareVerXBee As System.Windows.Forms.NumericUpDown
    Friend WithEvents pnlIdentify As System.Windows.Forms.Panel
    Friend WithEvents txtMduName As System.Windows.Forms.TextBox
    Friend WithEvents lblModel As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents gpbPackCtrl As System.Windows.Forms.GroupBox
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents nudPakLen As System.Windows.Forms.NumericUpDown
    Friend WithEvents radDlmDis As System.Windows.Forms.RadioButton
    Friend WithEvents radDlmEn As System.Windows.Forms.RadioButton
    Friend WithEvents gpbDlm As System.Windows.Forms.GroupBox
    Friend WithEvents cmbStripChar As System.Windows.Forms.ComboBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents nudDlmHex2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents nudDlmHex1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents radDlm12 As System.Windows.Forms.RadioButton
    Friend WithEvents radDlm1 As System.Windows.Forms.RadioButton
    Friend WithEvents pnlPacket As System.Windows.Forms.Panel
    Friend WithEvents nudChrTmout As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lblPackUnit As System.Windows.Forms.Label
    Friend WithEvents lblPackHead As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rdoFrctmo As System.Windows.Forms.RadioButton
    Friend WithEvents rdoChartmo As System.Windows.Forms.RadioButton
End Class
