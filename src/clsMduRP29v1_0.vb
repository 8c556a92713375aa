' Holds the configuration of one device module behind IMduable and moves it between three places:
' the device's memory, this object's fields, and the controls on frmMain. ReadConfig pulls four
' consecutive memory blocks and stores each field through its property setter. RefreshControl
' copies the fields into the form, IMduable_SaveFrmControl copies the form back, and WriteConfig
' sends the blocks to the device, so a write normally follows a read or a form save. Each memory
' command carries a hex string of a four-digit start offset followed by a four-digit byte count,
' and multi-byte numbers use the byte order given to the constructor. SaveConfig,
' WriteSerialNumber and ResetSystem send text commands and succeed only on an "OK" reply.
Imports System.Globalization
Public Class clsMduRP29v1_0
    Implements IMduable

    ''' <summary>
    ''' Culture named by the empty string, which is the invariant culture, with user overrides
    ''' allowed.
    ''' </summary>
    Private ReadOnly f_Cul As New CultureInfo("", True)
#Region "Private Variable"
    Private m_ModelName As String = ""
    Private m_ModuleName As String = ""
    Private m_ModuleVer As String = "_"
    Private m_SerialNumber As String = "0000"
    Private m_PortCfg As New clsPortCfg
    ''' <summary>
    ''' Starts at 64, the top of the range the PacketLength setter accepts.
    ''' </summary>
    Private m_PacketLength As UInt32 = 64
    Private m_CharTmOut As Single = 3.5F
    Private m_DelimiterCtrl As IMduable.enmDelimiterCtrl = IMduable.enmDelimiterCtrl.NotUse
    Private m_DelimiterHex1 As Byte
    Private m_DelimiterHex2 As Byte
    Private m_StripCharEnable As IMduable.enmEnable
    Private m_LowDesAddr As UInteger
    Private m_HiDesAddr As Integer
    Private m_LowSerialXBee As UInteger
    Private m_HiSerialXBee As UInteger
    ''' <summary>
    ''' Pan IDs start at 1 because the LowPanID setter rejects 0.
    ''' </summary>
    Private m_LowPanID As Int32 = 1
    Private m_HiPanID As Int32 = 1
    Private m_FirmwareVerXBee As UInt16
    Private m_ScanCh As Byte = 1
    ''' <summary>
    ''' Raw serial-buffer flag from byte 5 of the port block; ReadConfig sets it and RefreshControl
    ''' reads it, where 1 ticks the menu item.
    ''' </summary>
    Private m_serBufCtrl As Byte = 0
    Private m_WirelessMode As Byte = 0
#End Region

    ''' <summary>
    ''' Byte order for every multi-byte field in both reads and writes; little-endian until the
    ''' constructor replaces it, so reads and writes decode the device the same way.
    ''' </summary>
    Dim gPtcEndian As Func.DATA_ENDIAN = Func.DATA_ENDIAN.__L_ENDIAN

    Public ReadOnly Property strErrTitle As String
        Get
            ' Object.ToString on this class returns its type name, so message boxes name the class
            ' alongside the program name.
            Return "Error! " & Me.ToString() & " Class - " & frmMain.ProgramName
        End Get
    End Property

    Public Property WirelessMode() As Byte Implements IMduable.WirelessMode
        Set(ByVal value As Byte)
            m_WirelessMode = value
        End Set
        Get
            Return m_WirelessMode
        End Get
    End Property
    ''' <summary>
    ''' The endianness passed here must match the device, because ReadConfig and WriteConfig both
    ''' encode and decode numbers with it.
    ''' </summary>
    Public Sub New(ByVal ptcEndian As Func.DATA_ENDIAN)
        gPtcEndian = ptcEndian
    End Sub

    Public Property ScanCh As Byte Implements IMduable.ScanCh
        Get
            Return m_ScanCh
        End Get
        Set(value As Byte)
            ' Channels 0 to 12 are accepted; anything else shows a message box and leaves the old
            ' channel, so a device byte of 13 keeps the default 1.
            If value >= 0 And value <= 12 Then
                m_ScanCh = value
            Else
                MessageBox.Show("Error! Property ScanCh : Value Out Of Range = " & value.ToString, strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Public Property FirmwareVerXBee() As UInt16 Implements IMduable.FirmwareVerXBee
        Get
            Return m_FirmwareVerXBee
        End Get
        Set(value As UInt16)
            m_FirmwareVerXBee = value
        End Set
    End Property

    Public Property LowPanID As UInt32 Implements IMduable.LowPanID
        Set(ByVal value As UInt32)
            ' Out-of-range values do not throw: the setter shows a message box and keeps the
            ' previous value, so callers such as ReadConfig carry on.
            If value >= 1 And value <= 65535 Then
                m_LowPanID = value
            Else
                MessageBox.Show("Error! Property LowPanID : Value Out Of Range = " & value.ToString, strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
        Get
            Return m_LowPanID
        End Get
    End Property

    Public Property HiPanID As UInt32 Implements IMduable.HiPanID
        Set(ByVal value As UInt32)
            ' Unlike LowPanID, 0 is accepted here; IMduable_SaveFrmControl always stores 0.
            If value >= 0 And value <= 65535 Then
                m_HiPanID = value
            Else
                MessageBox.Show("Error! Property HiPanID : Value Out Of Range = " & value.ToString, strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
        Get
            Return m_HiPanID
        End Get
    End Property

    Public Property LowDesAddr As UInt32 Implements IMduable.LowDesAddr
        Get
            Return m_LowDesAddr
        End Get
        Set(value As UInt32)
            m_LowDesAddr = value
        End Set
    End Property

    Public Property HiDesAddr As Integer Implements IMduable.HiDesAddr
        Get
            Return m_HiDesAddr
        End Get
        Set(value As Integer)
            m_HiDesAddr = value
        End Set
    End Property

    Public Property LowSerialXBee As UInt32 Implements IMduable.LowSerialXBee
        Get
            Return m_LowSerialXBee
        End Get
        Set(value As UInt32)
            m_LowSerialXBee = value
        End Set
    End Property

    Public Property HiSerialXBee As UInt32 Implements IMduable.HiSerialXBee
        Get
            Return m_HiSerialXBee
        End Get
        Set(value As UInt32)
            m_HiSerialXBee = value
        End Set
    End Property

    Public Property SerialNumber As String Implements IMduable.SerialNumber
        Set(ByVal value As String)
            ' Truncated to 4 characters, the width of the serial field at offset 24 that
            ' WriteSerialNumber writes.
            If value.Length > 4 Then
                m_SerialNumber = value.Substring(0, 4)
            Else
                m_SerialNumber = value
            End If
        End Set
        Get
            Return m_SerialNumber
        End Get
    End Property

    Public Property ModuleVer As String Implements IMduable.ModuleVer
        Set(ByVal value As String)
            ' 8 characters, matching the version field at offset 16 that GetModuleVersion reads.
            If value.Length > 8 Then
                m_ModuleVer = value.Substring(0, 8)
            Else
                m_ModuleVer = value
            End If
        End Set
        Get
            Return m_ModuleVer
        End Get
    End Property

    Public Property ModelName As String Implements IMduable.ModelName
        Set(ByVal value As String)
            ' 16 characters, the model field at offset 0 that GetModelName reads.
            If value.Length > 16 Then
                m_ModelName = value.Substring(0, 16)
            Else
                m_ModelName = value
            End If
        End Set
        Get
            Return m_ModelName
        End Get
    End Property

    Public Property ModuleName As String Implements IMduable.ModuleName
        Set(ByVal value As String)
            ' 20 characters, the name field at offset 32 (0x20, length 0x14) that WriteConfig
            ' sends.
            If value.Length > 20 Then
                m_ModuleName = value.Substring(0, 20)
            Else
                m_ModuleName = value
            End If
        End Set
        Get
            Return m_ModuleName
        End Get
    End Property

    Public Property PortCfg As clsPortCfg Implements IMduable.PortCfg
        Get
            Return m_PortCfg
        End Get
        Set(ByVal value As clsPortCfg)
            ' Replaces the reference; ReadConfig and the form code then change the members of
            ' whichever object is held here.
            m_PortCfg = value
        End Set
    End Property

    Public Property PacketLength As UInt32 Implements IMduable.PacketLength
        Get
            Return m_PacketLength
        End Get
        Set(ByVal value As UInt32)
            ' A length of 0 read from the device is rejected with a message, and the previous
            ' value, 64 by default, stays.
            If value >= 1 And value <= 64 Then
                m_PacketLength = value
            Else
                MessageBox.Show("Error! Property PacketLength : Value Out Of Range = " & value.ToString, strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Public Property CharTmOut As Single Implements IMduable.CharTmOut
        Get
            Return m_CharTmOut
        End Get
        Set(ByVal value As Single)
            ' Accepts 1.0 to 100.0 inclusive; 3.5 is the default.
            If value >= 1.0 And value <= 100.0 Then
                m_CharTmOut = value
            Else
                MessageBox.Show("Error! Property CharTmOut : Value Out Of Range = " & value.ToString, strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Public Property DelimiterCtrl As IMduable.enmDelimiterCtrl Implements IMduable.DelimiterCtrl
        Get
            Return m_DelimiterCtrl
        End Get
        Set(ByVal value As IMduable.enmDelimiterCtrl)
            ' Any value between NotUse and Delimiter1_2 inclusive is stored, including whatever
            ' byte ReadConfig converts into the enum.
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
            If value >= 0 And value <= 255 Then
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
            If value >= 0 And value <= 255 Then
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
            ' Only values between Disable and Enable inclusive are stored; others show a message
            ' and keep the old setting.
            If value >= IMduable.enmEnable.Disable And value <= IMduable.enmEnable.Enable Then
                m_StripCharEnable = value
            Else
                MessageBox.Show("Error! Property StripCharEnable : Set value Incorrect.", strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Public Function ReadConfig() As Boolean Implements IMduable.ReadConfig
        Try
            Dim lstrResult As String
            ' Block 1 is 0x34 = 52 bytes from offset 0: model name at 0 (16), version at 16 (8),
            ' serial at 24 (4) and module name at 32 (20); bytes 28 to 31 are not used. An empty
            ' reply from any block ends the read with False, and fields filled from earlier blocks
            ' keep their new values.
            lstrResult = frmMain.CropSendCommand("R", "00000034", 128)
            If lstrResult = "" Then Return False
            Me.ModelName = Func.HexSubStr(lstrResult, 0, 16)
            Me.ModuleVer = Func.HexSubStr(lstrResult, 16, 8)
            Me.SerialNumber = Func.HexSubStr(lstrResult, 24, 4)
            Me.ModuleName = Func.HexSubStr(lstrResult, 32, 20)

            ' Block 2 starts where block 1 ends (0x34) and is 8 bytes: four port settings, then
            ' the serial-buffer flag at byte 5; bytes 4, 6 and 7 are skipped.
            lstrResult = frmMain.CropSendCommand("R", "00340008", 128)
            If lstrResult = "" Then Return False
            With Me.PortCfg
                .BaudRate = Func.HexSubByte(lstrResult, 0, 1)
                .DataBit = Func.HexSubByte(lstrResult, 1, 1)
                .Parity = Func.HexSubByte(lstrResult, 2, 1)
                .StopBit = Func.HexSubByte(lstrResult, 3, 1)
            End With
            m_serBufCtrl = Func.HexSubByte(lstrResult, 5, 1)

            ' Block 3 at 0x3C = 0x34 + 8 is 12 bytes: a 4-byte packet length, a 4-byte single for
            ' the character timeout, then four single-byte delimiter and strip settings.
            lstrResult = frmMain.CropSendCommand("R", "003C000C", 128)
            If lstrResult = "" Then Return False
            ' Values go through the property setters, so an out-of-range number pops a message box
            ' and keeps the old value instead of stopping the read.
            Me.PacketLength = Func.HexSubUInt(lstrResult, 0, 4, gPtcEndian)
            Me.CharTmOut = Func.HexSubSng(lstrResult, 4, 4, gPtcEndian)
            Me.DelimiterCtrl = Func.HexSubByte(lstrResult, 8, 1)
            Me.DelimiterHex1 = Func.HexSubByte(lstrResult, 9, 1)
            Me.DelimiterHex2 = Func.HexSubByte(lstrResult, 10, 1)
            Me.StripCharEnable = Func.HexSubByte(lstrResult, 11, 1)

            ' Block 4 at 0x48 = 0x3C + 12 is 28 bytes: six 4-byte numbers at offsets 0 to 20, the
            ' 2-byte firmware version at 24 and the scan channel at 26.
            lstrResult = frmMain.CropSendCommand("R", "0048001C", 128)
            If lstrResult = "" Then Return False
            LowDesAddr = Func.HexSubUInt(lstrResult, 0, 4, gPtcEndian)
            HiDesAddr = Func.HexSubInt(lstrResult, 4, 4, gPtcEndian)
            LowSerialXBee = Func.HexSubUInt(lstrResult, 8, 4, gPtcEndian)
            HiSerialXBee = Func.HexSubUInt(lstrResult, 12, 4, gPtcEndian)
            LowPanID = Func.HexSubInt(lstrResult, 16, 4, gPtcEndian)
            HiPanID = Func.HexSubInt(lstrResult, 20, 4, gPtcEndian)
            FirmwareVerXBee = Func.HexSubUShort(lstrResult, 24, 2, gPtcEndian)
            ScanCh = Func.HexSubByte(lstrResult, 26, 1)
            Return True
        Catch ex As Exception When Err.Number = 57
            MessageBox.Show("Error! Func ReadModuleConfig : Error Connection.", "Error! - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Catch ex As Exception
            MessageBox.Show("Error! Func ReadModuleConfig : " & ex.ToString, "Error! - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    Public ReadOnly Property ModuleType As IMduable.enmMduType Implements IMduable.ModuleType
        Get
            ' Classification rests on the hex text from Func.UShortToHex: a version whose text
            ' starts with "23" is a repeater, any other a coordinator.
            If Func.UShortToHex(FirmwareVerXBee).StartsWith("23") Then
                Return IMduable.enmMduType.Repeater
            Else
                Return IMduable.enmMduType.Coordinator
            End If
        End Get
    End Property

    Public Function WriteConfig() As Boolean Implements IMduable.WriteConfig
        Try
            Dim lstrCmd As String = ""
            Dim lstrResult As String

            ' Only the 20-byte module name is written from block 1, at 0x20; model, version and
            ' serial are not sent here.
            lstrCmd = Func.StrToHex(ModuleName, 20)
            lstrResult = frmMain.CropSendCommand("W", "00200014" & lstrCmd, 128)
            ' The first reply other than "OK" returns False, and blocks already sent stay written
            ' on the device.
            If lstrResult <> "OK" Then Return False

            With Me.PortCfg
                lstrCmd = Func.BytToHex(.BaudRate)
                lstrCmd &= Func.BytToHex(.DataBit)
                lstrCmd &= Func.BytToHex(.Parity)
                lstrCmd &= Func.BytToHex(.StopBit)
            End With
            ' Rebuilds the 8-byte port block in ReadConfig's layout: byte 4 is zero, byte 5 comes
            ' from the form's menu check state rather than m_serBufCtrl, and bytes 6 and 7 are
            ' zero.
            lstrCmd &= "00"
            If frmMain.tsmiserbufCtrl.Checked = True Then
                lstrCmd &= "01"
            Else
                lstrCmd &= "00"
            End If
            lstrCmd &= "00"
            lstrCmd &= "00"

            lstrResult = frmMain.CropSendCommand("W", "00340008" & lstrCmd, 128)
            If lstrResult <> "OK" Then Return False

            ' 12 bytes in the order ReadConfig decodes them, using the same endianness so the
            ' values round-trip.
            lstrCmd = Func.UIntToHex(Me.PacketLength, gPtcEndian)
            lstrCmd &= Func.SngToHex(Me.CharTmOut, gPtcEndian)
            lstrCmd &= Func.BytToHex(Me.DelimiterCtrl)
            lstrCmd &= Func.BytToHex(Me.DelimiterHex1)
            lstrCmd &= Func.BytToHex(Me.DelimiterHex2)
            lstrCmd &= Func.BytToHex(Me.StripCharEnable)
            lstrResult = frmMain.CropSendCommand("W", "003C000C" & lstrCmd, 128)
            If lstrResult <> "OK" Then Return False

            ' Six 4-byte values (24 bytes), the 2-byte firmware version and the 1-byte channel
            ' make 27 bytes, hence the count 0x1B here against the 0x1C read in ReadConfig.
            lstrCmd = Func.UIntToHex(LowDesAddr, gPtcEndian)
            lstrCmd &= Func.UIntToHex(HiDesAddr, gPtcEndian)
            lstrCmd &= Func.UIntToHex(LowSerialXBee, gPtcEndian)
            lstrCmd &= Func.UIntToHex(HiSerialXBee, gPtcEndian)
            lstrCmd &= Func.UIntToHex(LowPanID, gPtcEndian)
            lstrCmd &= Func.UIntToHex(HiPanID, gPtcEndian)
            lstrCmd &= Func.UShortToHex(FirmwareVerXBee, gPtcEndian)
            lstrCmd &= Func.BytToHex(ScanCh)
            lstrResult = frmMain.CropSendCommand("W", "0048001B" & lstrCmd, 128)
            If lstrResult <> "OK" Then Return False

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function WriteSerialNumber(ByVal NewSerialNumber As String) As Boolean Implements IMduable.WriteSerialNumber
        Dim lstrCmd As String = ""
        Dim lstrResult As String

        ' The new serial is hex-encoded to 4 bytes and written at offset 0x18 = 24, the field
        ' ReadConfig reads; "SVCR" is sent only after that write answers "OK", and True needs both
        ' replies to be "OK". There is no Try here, so exceptions from SendCommand reach the
        ' caller.
        lstrCmd = Func.StrToHex(NewSerialNumber, 4)
        lstrResult = frmMain.SendCommand("W", "00180004" & lstrCmd, -1, 3)
        If lstrResult <> "OK" Then
            Return False
        Else
            lstrResult = frmMain.SendCommand("", "SVCR", -1, 3)

            If lstrResult = "OK" Then
                Return True
            Else
                Return False
            End If
        End If
    End Function

    Public Overloads Function GetModelName() As String Implements IMduable.GetModelName
        Try
            Dim lstrResult As String
            ' Reads just the first 16 bytes (offset 0, length 0x10) of block 1; an empty reply or
            ' any exception yields an empty string.
            lstrResult = frmMain.SendCommand("R", "00000010", -1, 3)
            If lstrResult = "" Then Return ""
            Return Func.HexSubStr(lstrResult, 0, 16)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Public Overloads Function GetModuleVersion() As String Implements IMduable.GetModuleVersion
        Try
            Dim lstrResult As String
            ' Offset 0x10 = 16, length 8: the version field inside block 1.
            lstrResult = frmMain.SendCommand("R", "00100008", -1, 3)
            If lstrResult = "" Then Return ""
            Return Func.HexSubStr(lstrResult, 0, 8)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Public Sub RefreshControl() Implements IMduable.RefreshControl
        With Me.m_PortCfg
            ' Combo indexes are set straight from the stored codes, so each combo's items must
            ' follow the device's code order; a code beyond the list makes SelectedIndex throw.
            frmMain.cmbBaudRate.SelectedIndex = .BaudRate
            frmMain.cmbDataBit.SelectedIndex = .DataBit
            frmMain.cmbParity.SelectedIndex = .Parity
            frmMain.cmbStopBit.SelectedIndex = .StopBit
            If m_serBufCtrl = 1 Then
                frmMain.tsmiserbufCtrl.CheckState = CheckState.Checked
            Else
                frmMain.tsmiserbufCtrl.CheckState = CheckState.Unchecked
            End If
        End With
        With frmMain
            ' NumericUpDown.Value throws for a value outside the control's Minimum and Maximum, so
            ' the control limits must cover what the setters accept.
            .nudPakLen.Value = Me.PacketLength
            .nudChrTmout.Value = Me.CharTmOut
            .nudDlmHex1.Value = Me.DelimiterHex1
            .nudDlmHex2.Value = Me.DelimiterHex2
            .cmbStripChar.SelectedIndex = Me.StripCharEnable
            ' Delimiter1 and Delimiter1_2 tick both the enable radio and the choice radio; NotUse
            ' ticks only the disable radio.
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
            .nudHiDesAddr.Value = HiDesAddr
            .nudLowDesAddr.Value = LowDesAddr
            .nudHiSerialXBee.Value = HiSerialXBee
            .nudLowSerialXBee.Value = LowSerialXBee
            .nudHiPanID.Value = HiPanID
            .nudLowPanID.Value = LowPanID
            .nudFirmwareVerXBee.Value = FirmwareVerXBee
            ' The channel is shown by index here but read back in IMduable_SaveFrmControl through
            ' conv_to_ch on the combo text.
            .cmbScanCh.SelectedIndex = ScanCh

            .lblModel.Text = Me.ModelName
            .txtMduName.Text = Me.ModuleName
            ' For this module the name, packet-control and serial groups are locked and the
            ' network panel is enabled, with the mode panel and router-number menu hidden.
            .txtMduName.Enabled = False
            .gpbPackCtrl.Enabled = False
            .gpbSerial.Enabled = False

            .pnlNetwork.Enabled = True
            .pnlMode.Visible = False
            .tsmiRouterNumber.Visible = False
        End With
    End Sub

    ''' <summary>
    ''' Copies form values into this object only; nothing reaches the device until WriteConfig. A
    ''' value a setter rejects shows a message yet the method still returns True, while an exception
    ''' such as an overflowing Decimal conversion returns False with earlier fields already copied.
    ''' </summary>
    Private Function IMduable_SaveFrmControl() As Boolean Implements IMduable.SaveFrmControl
        Try
            With Me.m_PortCfg
                .BaudRate = frmMain.cmbBaudRate.SelectedIndex
                .DataBit = frmMain.cmbDataBit.SelectedIndex
                .Parity = frmMain.cmbParity.SelectedIndex
                .StopBit = frmMain.cmbStopBit.SelectedIndex
            End With
            With frmMain
                Me.PacketLength = .nudPakLen.Value
                Me.CharTmOut = .nudChrTmout.Value
                Me.DelimiterHex1 = .nudDlmHex1.Value
                Me.DelimiterHex2 = .nudDlmHex2.Value
                Me.StripCharEnable = .cmbStripChar.SelectedIndex
                ' If the enable radio is ticked but neither choice radio is, DelimiterCtrl keeps
                ' its previous value.
                If .radDlmDis.Checked = True Then
                    Me.DelimiterCtrl = IMduable.enmDelimiterCtrl.NotUse
                ElseIf .radDlmEn.Checked = True Then
                    If .radDlm1.Checked = True Then Me.DelimiterCtrl = IMduable.enmDelimiterCtrl.Delimiter1
                    If .radDlm12.Checked = True Then Me.DelimiterCtrl = IMduable.enmDelimiterCtrl.Delimiter1_2
                End If
                HiDesAddr = .nudHiDesAddr.Value
                LowDesAddr = .nudLowDesAddr.Value
                HiSerialXBee = .nudHiSerialXBee.Value
                LowSerialXBee = .nudLowSerialXBee.Value
                ' The high pan ID is always reset to 0 here, whatever the form shows.
                HiPanID = 0
                LowPanID = .nudLowPanID.Value
                FirmwareVerXBee = .nudFirmwareVerXBee.Value
                ScanCh = .conv_to_ch(.cmbScanCh.Text)
                ModuleName = .txtMduName.Text
            End With
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function SaveConfig() As Boolean Implements IMduable.SaveConfig
        ' Sends the bare "SVCR" command; True only on an exact "OK" reply.
        Dim lstrResult As String = frmMain.SendCommand("", "SVCR", -1, 3)
        If lstrResult = "OK" Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function ResetSystem() As Boolean Implements IMduable.ResetSystem
        ' "RSTSYS" likewise succeeds only on an exact "OK" reply.
        Dim lstrResult As String = frmMain.SendCommand("", "RSTSYS", -1, 3)
        If lstrResult = "OK" Then
            Return True
        Else
            Return False
        End If
    End Function

End Class
