' Holds one device's configuration behind the IMduable interface and moves it between the device,
' this object's fields and the controls on frmMain. ReadConfig pulls four blocks of hex replies
' through frmMain.CropSendCommand and parses them into the properties, and RefreshControl then
' copies those values onto the form. In the other direction, SaveFrmControl copies the form back
' into the properties, WriteConfig sends them to the device block by block, and SaveConfig sends
' SVCR to have the device store them. Range-checked setters show a message box and keep the old
' value instead of throwing, so reading or saving the form can silently leave some fields
' unchanged.
Imports System.Globalization

''' <summary>
''' Class Module Number 35-version 1.0
''' </summary>
Public Class clsMduRC35v1_0
    Implements IMduable

    Private ReadOnly f_Cul As New CultureInfo("", True)

    ''' <summary>
    ''' Text fields are capped by their setters at 16, 20, 8 and 4 characters, matching the widths
    ''' ReadConfig parses from the device reply.
    ''' </summary>
    Private m_ModelName As String = ""
    Private m_ModuleName As String = ""
    Private m_ModuleVer As String = "_"
    Private m_SerialNumber As String = "0000"

    ''' <summary>
    ''' Shared port settings object; ReadConfig fills it in place, and the PortCfg setter can
    ''' replace it with another instance.
    ''' </summary>
    Private m_PortCfg As New clsPortCfg
    ''' <summary>
    ''' The default of 64 is the top of the range the PacketLength setter accepts.
    ''' </summary>
    Private m_PacketLength As UInt32 = 64
    ''' <summary>
    ''' The default of 3.5 lies inside the 1 to 100 range that CharTmOut enforces.
    ''' </summary>
    Private m_CharTmOut As Single = 3.5
    Private m_DelimiterCtrl As IMduable.enmDelimiterCtrl = IMduable.enmDelimiterCtrl.NotUse
    Private m_DelimiterHex1 As Byte
    Private m_DelimiterHex2 As Byte
    Private m_StripCharEnable As IMduable.enmEnable

    Private m_LowDesAddr As UInt32
    Private m_HiDesAddr As Int32
    Private m_LowSerialXBee As UInt32
    Private m_HiSerialXBee As UInt32
    ''' <summary>
    ''' PAN IDs are stored signed but exposed as UInt32; both start at 1, which also satisfies the
    ''' stricter LowPanID lower bound.
    ''' </summary>
    Private m_LowPanID As Int32 = 1
    Private m_HiPanID As Int32 = 1
    Private m_FirmwareVerXBee As UInt16
    Private m_ScanCh As Byte = CByte(1)

    ''' <summary>
    ''' Endianness chosen by the caller; it is replaced by the only constructor.
    ''' </summary>
    Private gPtcEndian As DATA_ENDIAN = DATA_ENDIAN.__L_ENDIAN

    ''' <summary>
    ''' Buffer control byte taken from the serial block in ReadConfig; only RefreshControl reads it,
    ''' to tick the menu item when it equals 1.
    ''' </summary>
    Private m_serBufCtrl As Byte = CByte(0)
    Private m_WirelessMode As Byte = CByte(0)
    Public Property WirelessMode As Byte Implements IMduable.WirelessMode
        Get
            Return m_WirelessMode
        End Get
        Set(ByVal value As Byte)
            m_WirelessMode = value
        End Set
    End Property

    ''' <summary>
    ''' Only the upper bound matters because a Byte is never negative; for example, 13 shows the
    ''' error box and the channel stays as it was.
    ''' </summary>
    Public Property ScanCh As Byte Implements IMduable.ScanCh
        Get
            ScanCh = m_ScanCh
        End Get
        Set(ByVal value As Byte)
            If value >= 0 AndAlso value <= 12 Then
                m_ScanCh = value
            Else
                MessageBox.Show("Error! Property ScanCh : Value Out Of Range = " & value.ToString, strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Derived from the firmware version rather than stored: the version's hex text starting with
    ''' "21" gives Coordinator, "23" gives Router, and any other text also falls back to
    ''' Coordinator.
    ''' </summary>
    Public ReadOnly Property ModuleType As IMduable.enmMduType Implements IMduable.ModuleType
        Get
            Dim hexVerStr As String = UShortToHex(FirmwareVerXBee)
            If hexVerStr.StartsWith("21") Then
                Return IMduable.enmMduType.Coordinator
            ElseIf hexVerStr.StartsWith("23") Then
                Return IMduable.enmMduType.Router
            End If
            Return IMduable.enmMduType.Coordinator
        End Get
    End Property

    Public Property FirmwareVerXBee As UInt16 Implements IMduable.FirmwareVerXBee
        Get
            Return m_FirmwareVerXBee
        End Get
        Set(ByVal value As UInt16)
            m_FirmwareVerXBee = value
        End Set
    End Property

    ''' <summary>
    ''' Accepts 1 to 65535, so 0 is rejected here while HiPanID allows it; a rejected value leaves
    ''' the stored ID unchanged.
    ''' </summary>
    Public Property LowPanID As UInt32 Implements IMduable.LowPanID
        Get
            Return CUInt(m_LowPanID)
        End Get
        Set(ByVal value As UInt32)
            If value >= 1 AndAlso value <= 65535 Then
                m_LowPanID = CInt(value)
            Else
                MessageBox.Show("Error! Property LowPanID : Value Out Of Range = " & value.ToString, strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Accepts 0 to 65535; SaveFrmControl relies on 0 being valid when it clears this value.
    ''' </summary>
    Public Property HiPanID As UInt32 Implements IMduable.HiPanID
        Get
            Return CUInt(m_HiPanID)
        End Get
        Set(ByVal value As UInt32)
            If value >= 0 AndAlso value <= 65535 Then
                m_HiPanID = CInt(value)
            Else
                MessageBox.Show("Error! Property HiPanID : Value Out Of Range = " & value.ToString, strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Public Property LowDesAddr As UInt32 Implements IMduable.LowDesAddr
        Get
            Return m_LowDesAddr
        End Get
        Set(ByVal value As UInt32)
            m_LowDesAddr = value
        End Set
    End Property

    Public Property HiDesAddr As Int32 Implements IMduable.HiDesAddr
        Get
            Return m_HiDesAddr
        End Get
        Set(ByVal value As Int32)
            m_HiDesAddr = value
        End Set
    End Property

    Public Property LowSerialXBee As UInt32 Implements IMduable.LowSerialXBee
        Get
            Return m_LowSerialXBee
        End Get
        Set(ByVal value As UInt32)
            m_LowSerialXBee = value
        End Set
    End Property

    Public Property HiSerialXBee As UInt32 Implements IMduable.HiSerialXBee
        Get
            Return m_HiSerialXBee
        End Get
        Set(ByVal value As UInt32)
            m_HiSerialXBee = value
        End Set
    End Property

    ''' <summary>
    ''' Longer text is cut to its first four characters, so "12345" is stored as "1234"; a Nothing
    ''' value would throw because Length is read first.
    ''' </summary>
    Public Property SerialNumber As String Implements IMduable.SerialNumber
        Get
            Return m_SerialNumber
        End Get
        Set(ByVal value As String)
            If value.Length > 4 Then m_SerialNumber = value.Substring(0, 4) Else m_SerialNumber = value
        End Set
    End Property

    Public Property ModuleVer As String Implements IMduable.ModuleVer
        Get
            Return m_ModuleVer
        End Get
        Set(ByVal value As String)
            If value.Length > 8 Then m_ModuleVer = value.Substring(0, 8) Else m_ModuleVer = value
        End Set
    End Property

    Public Property ModelName As String Implements IMduable.ModelName
        Get
            Return m_ModelName
        End Get
        Set(ByVal value As String)
            If value.Length > 16 Then m_ModelName = value.Substring(0, 16) Else m_ModelName = value
        End Set
    End Property

    Public Property ModuleName As String Implements IMduable.ModuleName
        Get
            Return m_ModuleName
        End Get
        Set(ByVal value As String)
            If value.Length > 20 Then m_ModuleName = value.Substring(0, 20) Else m_ModuleName = value
        End Set
    End Property

    Public Property PortCfg As clsPortCfg Implements IMduable.PortCfg
        Get
            Return m_PortCfg
        End Get
        Set(ByVal value As clsPortCfg)
            m_PortCfg = value
        End Set
    End Property

    ''' <summary>
    ''' Values 1 to 64 are kept; 0 or 65 shows the message box and the old length survives.
    ''' </summary>
    Public Property PacketLength As UInt32 Implements IMduable.PacketLength
        Get
            Return m_PacketLength
        End Get
        Set(ByVal value As UInt32)
            If value >= 1 AndAlso value <= 64 Then
                m_PacketLength = value
            Else
                MessageBox.Show("Error! Property PacketLength : Value Out Of Range = " & value.ToString, strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    ''' <summary>
    ''' The range check is done on the Single, so 0.5 is rejected while 1.0 and 100.0 are both
    ''' accepted.
    ''' </summary>
    Public Property CharTmOut As Single Implements IMduable.CharTmOut
        Get
            Return m_CharTmOut
        End Get
        Set(ByVal value As Single)
            If value >= 1 AndAlso value <= 100 Then
                m_CharTmOut = value
            Else
                MessageBox.Show("Error! Property CharTmOut : Value Out Of Range = " & value.ToString, strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Accepts any value between NotUse and Delimiter1_2 inclusive, which lets a raw byte from the
    ''' device reply be stored only when it falls in that span.
    ''' </summary>
    Public Property DelimiterCtrl As IMduable.enmDelimiterCtrl Implements IMduable.DelimiterCtrl
        Get
            Return m_DelimiterCtrl
        End Get
        Set(ByVal value As IMduable.enmDelimiterCtrl)
            If value >= IMduable.enmDelimiterCtrl.NotUse And value <= IMduable.enmDelimiterCtrl.Delimiter1_2 Then
                m_DelimiterCtrl = value
            Else
                MessageBox.Show("Error! Property DelimiterCtrl : Set value Incorrect.", strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Public Property DelimiterHex1 As Byte Implements IMduable.DelimiterHex1
        Get
            Return m_DelimiterHex1
        End Get
        Set(ByVal value As Byte)
            If value >= 0 AndAlso value <= 255 Then
                m_DelimiterHex1 = value
            Else
                MessageBox.Show("Error! Property DelimiterHex1 : Value Out Of Range = " & value.ToString, strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Public Property DelimiterHex2 As Byte Implements IMduable.DelimiterHex2
        Get
            Return m_DelimiterHex2
        End Get
        Set(ByVal value As Byte)
            If value >= 0 AndAlso value <= 255 Then
                m_DelimiterHex2 = value
            Else
                MessageBox.Show("Error! Property DelimiterHex2 : Value Out Of Range = " & value.ToString, strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Public Property StripCharEnable As IMduable.enmEnable Implements IMduable.StripCharEnable
        Get
            Return m_StripCharEnable
        End Get
        Set(ByVal value As IMduable.enmEnable)
            If value >= IMduable.enmEnable.Disable And value <= IMduable.enmEnable.Enable Then
                m_StripCharEnable = value
            Else
                MessageBox.Show("Error! Property StripCharEnable : Set value Incorrect.", strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Rebuilt on each read from the object's ToString text and the program name, and used as the
    ''' caption of every setter error box.
    ''' </summary>
    Public ReadOnly Property strErrTitle As String
        Get
            strErrTitle = "Error! " & Me.ToString & " Class - " & frmMain.ProgramName
        End Get
    End Property

    ''' <summary>
    ''' The only constructor, so every instance must be given the protocol endianness.
    ''' </summary>
    Sub New(ByVal ptcEndian As DATA_ENDIAN)
        gPtcEndian = ptcEndian
    End Sub

    '*********************************************************
    '*  READ MODULE CONFIG
    '*			INPUT   : NONE
    '*         OUTPUT  : False / True
    '*  DESCRIPTION
    '*		This function is read module network configuration.
    '*********************************************************
    Public Function ReadConfig() As Boolean Implements IMduable.ReadConfig
        ' Reads four blocks in a fixed order, each 128-sized request answered by a hex string that
        ' the HexSub helpers slice by offset and length. Each parsed value goes through its
        ' property setter, so the same range checks apply as for user input.
        Dim strResp As String
        Try
            'READ MODEL NAME
            '--------------------------------------
            strResp = frmMain.CropSendCommand("R", "00000034", 128)
            ' An empty reply aborts with False, but properties filled from earlier blocks keep
            ' their new values.
            If strResp = "" Then Return False
            ' Offsets 0, 16, 24 and 32 lay the name, version, serial number and module name side
            ' by side; the four units between 28 and 32 are skipped.
            ModelName = HexSubStr(strResp, 0, 16)
            ModuleVer = HexSubStr(strResp, 16, 8)
            SerialNumber = HexSubStr(strResp, 24, 4)
            ModuleName = HexSubStr(strResp, 32, 20)

            'READ SERIAL CONFIG
            '--------------------------------------
            strResp = frmMain.CropSendCommand("R", "00340008", 128)
            If strResp = "" Then Return False
            With PortCfg
                ' The first four units are the port settings; unit 4 is skipped and unit 5 is the
                ' buffer control byte.
                .BaudRate = HexSubByte(strResp, 0, 1)
                .DataBit = HexSubByte(strResp, 1, 1)
                .Parity = HexSubByte(strResp, 2, 1)
                .StopBit = HexSubByte(strResp, 3, 1)
            End With
            m_serBufCtrl = HexSubByte(strResp, 5, 1)
            'READ PACKET CONTROL
            '--------------------------------------
            strResp = frmMain.CropSendCommand("R", "003C000C", 128)
            If strResp = "" Then Return False
            ' The packet block is 4 + 4 + 1 + 1 + 1 + 1 units, and the byte values are converted
            ' to enums on assignment.
            PacketLength = HexSubUInt(strResp, 0, 4)
            CharTmOut = HexSubSng(strResp, 4, 4)
            DelimiterCtrl = HexSubByte(strResp, 8, 1)
            DelimiterHex1 = HexSubByte(strResp, 9, 1)
            DelimiterHex2 = HexSubByte(strResp, 10, 1)
            StripCharEnable = HexSubByte(strResp, 11, 1)

            'READ NETWORK CONTROL
            '--------------------------------------
            strResp = frmMain.CropSendCommand("R", "0048001C", 128)
            If strResp = "" Then Return False
            LowDesAddr = HexSubUInt(strResp, 0, 4)
            HiDesAddr = HexSubInt(strResp, 4, 4)
            LowSerialXBee = HexSubUInt(strResp, 8, 4)
            HiSerialXBee = HexSubUInt(strResp, 12, 4)
            ' The PAN IDs are read signed and converted to unsigned before the setters apply their
            ' 0 or 1 to 65535 checks.
            LowPanID = CUInt(HexSubInt(strResp, 16, 4))
            HiPanID = CUInt(HexSubInt(strResp, 20, 4))
            ' Loading the firmware version here also determines what ModuleType reports
            ' afterwards.
            FirmwareVerXBee = HexSubUShort(strResp, 24, 2)
            ScanCh = HexSubByte(strResp, 26, 1)
            Return True
        Catch ex As Exception When Err.Number = 57
            MessageBox.Show("Error! Func ReadModuleConfig : Error Connection.", "Error! - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Catch ex As Exception
            MessageBox.Show("Error! Func ReadModuleConfig : " & ex.ToString, "Error! - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    '*********************************************************
    '*  WRITE MODULE CONFIG
    '*			INPUT   : NONE
    '*         OUTPUT  : False / True
    '*  DESCRIPTION
    '*		This function is writes module network configuration.
    '*********************************************************
    Public Function WriteConfig() As Boolean Implements IMduable.WriteConfig
        ' Sends the module name, serial port, packet and network blocks in that order and stops at
        ' the first reply that is not "OK", so earlier blocks may already be written when False
        ' comes back. The model name, version and serial number are never written here.
        Try
            Dim hexStr As String = ""

            'WRITE MODULE NAME
            '--------------------------------------
            hexStr = StrToHex(ModuleName, 20)
            ' The name is converted to a fixed width of 20 characters of hex before being appended
            ' to the command.
            If frmMain.CropSendCommand("W", "00200014" & hexStr, 128) <> "OK" Then Return False

            'WRITE SERIAL PORT CONFIG
            '--------------------------------------
            With PortCfg
                ' Each setting becomes one two-digit hex byte, building the eight-byte block that
                ' ReadConfig parses.
                hexStr = BytToHex(.BaudRate)
                hexStr &= BytToHex(.DataBit)
                hexStr &= BytToHex(.Parity)
                hexStr &= BytToHex(.StopBit)
                ' Byte 4 is always zero, mirroring the unit that ReadConfig skips.
                hexStr &= "00"
                ' The buffer flag comes from the menu item on the form, not from m_serBufCtrl, so
                ' it reflects the current tick state even without a call to SaveFrmControl.
                If frmMain.tsmiserbufCtrl.Checked Then
                    hexStr &= "01"
                Else
                    hexStr &= "00"
                End If
                hexStr &= "00"
                hexStr &= "00"
            End With
            ' The trailing two zero bytes pad the block to eight bytes.
            If frmMain.CropSendCommand("W", "00340008" & hexStr, 128) <> "OK" Then Return False

            'WRITE PACKET CONTROL
            '--------------------------------------
            hexStr = UIntToHex(PacketLength)
            ' Packet block layout: 4-byte length, 4-byte timeout, then four single bytes, the same
            ' order ReadConfig reads.
            hexStr &= SngToHex(CharTmOut)
            hexStr &= BytToHex(DelimiterCtrl)
            hexStr &= BytToHex(DelimiterHex1)
            hexStr &= BytToHex(DelimiterHex2)
            hexStr &= BytToHex(StripCharEnable)
            If frmMain.CropSendCommand("W", "003C000C" & hexStr, 128) <> "OK" Then Return False

            'WRITE NETWORK CONTROL
            '--------------------------------------
            hexStr = UIntToHex(LowDesAddr)
            ' The signed fields go through IntToHex and the unsigned ones through UIntToHex,
            ' matching how ReadConfig decodes each position.
            hexStr &= IntToHex(HiDesAddr)
            hexStr &= UIntToHex(LowSerialXBee)
            hexStr &= UIntToHex(HiSerialXBee)
            hexStr &= IntToHex(CInt(LowPanID))
            hexStr &= IntToHex(CInt(HiPanID))
            hexStr &= UShortToHex(FirmwareVerXBee)
            ' The block is six four-byte values, a two-byte version and a one-byte channel, 27
            ' bytes in all.
            hexStr &= BytToHex(ScanCh)

            ' Success requires the exact reply "OK"; any other text, including an empty one,
            ' returns False.
            If frmMain.CropSendCommand("W", "0048001B" & hexStr, 128) <> "OK" Then Return False

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    '*********************************************************
    '*  WRITE SERIAL NUMBER
    '*			INPUT   : NewSerialNumber(String)
    '*         OUTPUT  : False / True
    '*  DESCRIPTION
    '*		This function is writes serial number.
    '*********************************************************
    Public Function WriteSerialNumber(ByVal NewSerialNumber As String) As Boolean Implements IMduable.WriteSerialNumber
        Dim hexStr As String = ""
        ' The new number is hex-encoded at a fixed width of four characters, the same width the
        ' SerialNumber property keeps.
        hexStr = StrToHex(NewSerialNumber, 4)
        If frmMain.SendCommand("W", "00180004" & hexStr, -1, 3) <> "OK" Then Return False
        ' SVCR is the same command SaveConfig sends; True is returned only if both the write and
        ' this command answer "OK".
        If frmMain.SendCommand("", "SVCR", -1, 3) = "OK" Then
            Return True
        Else
            Return False
        End If
    End Function

    '*********************************************************
    '*  READ MODULE NAME
    '*			INPUT   : NONE
    '*         OUTPUT  : Module Name(String)
    '*  DESCRIPTION
    '*		This function is read mode name.
    '*********************************************************
    Public Function GetModelName() As String Implements IMduable.GetModelName
        Dim strBufIn As String
        Try
            ' Returns an empty string both for an empty reply and for an exception, so callers
            ' cannot tell the two apart.
            strBufIn = frmMain.SendCommand("R", "00000010", -1, 3)
            ' Slices the first 16 units of the reply, the same model-name width ReadConfig uses.
            If strBufIn = "" Then Return ""
            Return HexSubStr(strBufIn, 0, 16)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    '*********************************************************
    '*  READ MODULE VERSION
    '*			INPUT   : NONE
    '*         OUTPUT  : Module Version(String)
    '*  DESCRIPTION
    '*		This function is read mode version.
    '*********************************************************
    Public Function GetModuleVersion() As String Implements IMduable.GetModuleVersion
        Dim strBufIn As String
        Try
            ' Same pattern as GetModelName, with eight units for the version.
            strBufIn = frmMain.SendCommand("R", "00100008", -1, 3)
            If strBufIn = "" Then Return ""
            Return HexSubStr(strBufIn, 0, 8)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    '*********************************************************
    '*  REFRESH CONTROL
    '*			INPUT   : NONE
    '*         OUTPUT  : NONE
    '*  DESCRIPTION
    '*		This function refresh form control by Module Config.
    '*********************************************************
    Public Sub RefreshControl() Implements IMduable.RefreshControl
        'Refresh Port configuration.
        With m_PortCfg
            ' Each stored byte code is used directly as the combo box index, so the combo lists
            ' must be in the device's code order.
            frmMain.cmbBaudRate.SelectedIndex = CByte(.BaudRate)
            frmMain.cmbDataBit.SelectedIndex = CByte(.DataBit)
            frmMain.cmbParity.SelectedIndex = CByte(.Parity)
            frmMain.cmbStopBit.SelectedIndex = CByte(.StopBit)
            ' Only the value 1 ticks the menu item; any other value unticks it.
            If m_serBufCtrl = CByte(1) Then
                frmMain.tsmiserbufCtrl.CheckState = CheckState.Checked
            Else
                frmMain.tsmiserbufCtrl.CheckState = CheckState.Unchecked
            End If
        End With

        'Refresh Packet control.
        With frmMain
            ' Setting a NumericUpDown value outside its Minimum and Maximum throws an
            ' ArgumentOutOfRangeException, and nothing here catches it.
            .nudPakLen.Value = Me.PacketLength
            .nudChrTmout.Value = CDec(Me.CharTmOut)
            .nudDlmHex1.Value = Me.DelimiterHex1
            .nudDlmHex2.Value = Me.DelimiterHex2
            .cmbStripChar.SelectedIndex = CByte(Me.StripCharEnable)
            ' NotUse checks only the disable button; the other two cases check the enable button
            ' and then pick the single or double delimiter button.
            Select Case Me.DelimiterCtrl
                Case IMduable.enmDelimiterCtrl.NotUse
                    .radDlmDis.Checked = True
                Case IMduable.enmDelimiterCtrl.Delimiter1
                    .radDlmEn.Checked = True
                    .radDlm1.Checked = True
                Case IMduable.enmDelimiterCtrl.Delimiter1_2
                    .radDlmEn.Checked = True
                    .radDlm12.Checked = True
            End Select

            ' The address, serial and PAN values are pushed as they are, so the form controls must
            ' allow the full range of each field.
            .nudHiDesAddr.Value = Me.HiDesAddr
            .nudLowDesAddr.Value = Me.LowDesAddr
            .nudHiSerialXBee.Value = Me.HiSerialXBee
            .nudLowSerialXBee.Value = Me.LowSerialXBee
            .nudHiPanID.Value = Me.HiPanID
            .nudLowPanID.Value = Me.LowPanID
            .nudFirmwareVerXBee.Value = Me.FirmwareVerXBee

            .lblModel.Text = Me.ModelName
            .txtMduName.Text = Me.ModuleName

            ' Enables the editing groups after they are filled, then hides the router number, mode
            ' panel and serial type items this module does not use.
            .txtMduName.Enabled = True
            .gpbPackCtrl.Enabled = True
            .gpbSerial.Enabled = True
            .pnlNetwork.Enabled = True
            .cmbScanCh.SelectedIndex = CInt(Me.ScanCh)

            ' The scan channel is applied as a plain index, the reverse of SaveFrmControl's
            ' text-based conversion.
            .tsmiRouterNumber.Visible = False

            .pnlMode.Visible = False
            .tsmiSerialType.Visible = False
            .tsmiSerialType.Enabled = False
        End With
    End Sub

    '*********************************************************
    '*  SAVE FORM CONTROL
    '*			INPUT   : NONE
    '*         OUTPUT  : False / True
    '*  DESCRIPTION
    '*		This function is saves form control to class.
    '*********************************************************
    Private Function SaveFrmControl() As Boolean Implements IMduable.SaveFrmControl
        ' Copies the form back through the property setters, so an out-of-range control value
        ' shows the setter's message and keeps the old value while the method still returns True.
        Try
            'Port configuration.
            With m_PortCfg
                ' Combo indices become the stored byte codes, the reverse of RefreshControl.
                .BaudRate = CByte(frmMain.cmbBaudRate.SelectedIndex)
                .DataBit = CByte(frmMain.cmbDataBit.SelectedIndex)
                .Parity = CByte(frmMain.cmbParity.SelectedIndex)
                .StopBit = CByte(frmMain.cmbStopBit.SelectedIndex)
            End With

            'Packet control.
            With frmMain
                ' The numeric values are converted, and the setters then apply their own ranges,
                ' for example 1 to 64 for the packet length.
                Me.PacketLength = CUInt(.nudPakLen.Value)
                Me.CharTmOut = CSng(.nudChrTmout.Value)
                Me.DelimiterHex1 = CByte(.nudDlmHex1.Value)
                Me.DelimiterHex2 = CByte(.nudDlmHex2.Value)
                Me.StripCharEnable = CByte(.cmbStripChar.SelectedIndex)

                ' If delimiters are enabled but neither sub-option is checked, DelimiterCtrl keeps
                ' its previous value.
                If .radDlmDis.Checked Then
                    Me.DelimiterCtrl = IMduable.enmDelimiterCtrl.NotUse
                ElseIf .radDlmEn.Checked Then
                    If .radDlm1.Checked Then
                        Me.DelimiterCtrl = IMduable.enmDelimiterCtrl.Delimiter1
                    End If
                    If .radDlm12.Checked Then
                        Me.DelimiterCtrl = IMduable.enmDelimiterCtrl.Delimiter1_2
                    End If
                End If

                'Network control.
                Me.HiDesAddr = CInt(.nudHiDesAddr.Value)
                Me.LowDesAddr = CUInt(.nudLowDesAddr.Value)
                Me.HiSerialXBee = CUInt(.nudHiSerialXBee.Value)
                Me.LowSerialXBee = CUInt(.nudLowSerialXBee.Value)
                ' The high PAN ID is always set to zero here, and the form's high PAN control is
                ' not read.
                Me.HiPanID = CUInt(0)
                Me.LowPanID = CUInt(.nudLowPanID.Value)
                Me.FirmwareVerXBee = CUShort(.nudFirmwareVerXBee.Value)
                ' The channel is derived from the combo text through the form's conv_to_ch rather
                ' than from the selected index.
                Me.ScanCh = .conv_to_ch(CStr(.cmbScanCh.Text))
                'Property control & Other control.
                Me.ModuleName = .txtMduName.Text
            End With
            ' Only an exception, for example from a conversion that overflows, returns False.
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    '*********************************************************
    '*  SAVE CONFIG
    '*			INPUT   : NONE
    '*         OUTPUT  : False / True
    '*  DESCRIPTION
    '*		This function is saves configuration to EEPROM.
    '*********************************************************
    Public Function SaveConfig() As Boolean Implements IMduable.SaveConfig
        ' Returns True only for the exact reply "OK".
        If frmMain.SendCommand("", "SVCR", -1, 3) = "OK" Then
            Return True
        Else
            Return False
        End If
    End Function

    '*********************************************************
    '*  RESET SYSTEM
    '*			INPUT   : NONE
    '*         OUTPUT  : False / True
    '*  DESCRIPTION
    '*		This function is reset system.
    '*********************************************************
    Public Function ResetSystem() As Boolean Implements IMduable.ResetSystem
        ' Sends RSTSYS and, like SaveConfig, treats only the exact reply "OK" as success.
        If frmMain.SendCommand("", "RSTSYS", -1, 3) = "OK" Then
            Return True
        Else
            Return False
        End If
    End Function
End Class
