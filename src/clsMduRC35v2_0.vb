' Keeps an in-memory copy of a serial/wireless module's configuration and moves it between the
' device and the main form. ReadConfig fetches four consecutive hex-encoded blocks through
' frmMain.CropSendCommand and decodes them into the properties, and RefreshControl then copies
' those properties into frmMain's controls. In the other direction, SaveFrmControl pulls the
' control values back into the properties, WriteConfig encodes and writes the blocks, and
' SaveConfig sends SVCR. Multi-byte fields use the byte order given to the constructor. Property
' setters reject bad values with a message box rather than an exception, so a rejected value
' leaves the old content in place.
Option Explicit On
Option Strict On
Imports System.Globalization

Public Class clsMduRC35v2_0
    Implements IMduable
    Private ReadOnly f_Cul As New CultureInfo("", True)
    Private m_ModelName As String = ""
    Private m_ModuleName As String = ""
    Private m_ModuleVer As String = "_"
    Private m_SerialNumber As String = "0000"
    ''' <summary>
    ''' Shared with callers through PortCfg. ReadConfig fills this instance in place, and
    ''' RefreshControl and SaveFrmControl read and write it, so replacing it through the setter
    ''' redirects all three.
    ''' </summary>
    Private m_PortCfg As New clsPortCfg
    ''' <summary>
    ''' Both defaults lie inside their setter ranges (1..1500 and 1..60000). They stay until
    ''' ReadConfig or SaveFrmControl supplies accepted values.
    ''' </summary>
    Private m_PacketLength As UInt32 = 64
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
    ''' Stored as Int32 but exposed as UInt32. Because the setters cap values at 65535, CInt and
    ''' CUInt between the two types never overflow.
    ''' </summary>
    Private m_LowPanID As Int32 = 1
    Private m_HiPanID As Int32 = 1
    Private m_FirmwareVerXBee As UInt16
    Private m_ScanCh As Byte = 1
    ''' <summary>
    ''' Raw byte taken from offset 5 of the port block and read only by RefreshControl, where 1
    ''' ticks tsmiserbufCtrl and any other value clears it. WriteConfig encodes the menu item's
    ''' state, not this field.
    ''' </summary>
    Private m_serBufCtrl As Byte = 0
    Private m_WirelessMode As Byte = 0

    ''' <summary>
    ''' Router is 0 and Coordinator is 1, because implicit numbering continues from the explicit
    ''' zero.
    ''' </summary>
    Public Enum __WIRELESS_MODE As Byte
        __ROUTER = 0
        __COORDINATOR
    End Enum
#Region "Private variable"
    ''' <summary>
    ''' Byte order for every UInt32, Single and UInt16 field in ReadConfig and WriteConfig;
    ''' single-byte fields don't depend on it. The constructor always overwrites this default.
    ''' </summary>
    Private gPtcEndian As DATA_ENDIAN = DATA_ENDIAN.__L_ENDIAN
#End Region

    ''' <summary>
    ''' Caption for the setters' validation dialogs. ToString isn't overridden here, so it yields
    ''' the type name.
    ''' </summary>
    Public ReadOnly Property strErrTitle() As String
        Get
            Return "Error! " & Me.ToString() & " Class - " & frmMain.ProgramName
        End Get
    End Property

    ''' <summary>
    ''' The only constructor, so each instance is given the device byte order before any read or
    ''' write.
    ''' </summary>
    Public Sub New(ByVal ptcEndian As DATA_ENDIAN)
        gPtcEndian = ptcEndian
    End Sub

#Region "Property Parser-Sender"
    Public Property WirelessMode() As Byte Implements IMduable.WirelessMode
        Get
            Return m_WirelessMode
        End Get
        Set(ByVal value As Byte)
            m_WirelessMode = value
        End Set
    End Property

    Public Property ScanCh() As Byte Implements IMduable.ScanCh
        Get
            Return m_ScanCh
        End Get
        Set(ByVal value As Byte)
            ' Accepts 0 through 14 and keeps the old value otherwise. RefreshControl uses the
            ' value directly as the cmbScanCh index, so that combo needs at least 15 items for
            ' every accepted channel.
            If (value >= 0 And value <= 14) Then
                m_ScanCh = value
            Else
                MessageBox.Show("Error! Property ScanCh : Value Out Of Range = " & value.ToString(), strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Prefixes that ModuleType compares against the hex text of FirmwareVerXBee.
    ''' </summary>
    Private Const c_Coordinator_IDs As String = "21"
    Private Const c_Router_IDs As String = "23"

    ''' <summary>
    ''' The role is derived from FirmwareVerXBee, not from WirelessMode. For example, if UShortToHex
    ''' renders the version as "2305", the "23" prefix gives Router; a "21" prefix or any other text
    ''' gives Coordinator, so Coordinator is also the fallback.
    ''' </summary>
    Public ReadOnly Property ModuleType() As IMduable.enmMduType Implements IMduable.ModuleType
        Get
            Dim strFWVerXBee As String = Func.UShortToHex(Me.FirmwareVerXBee)
            If (strFWVerXBee.StartsWith(c_Coordinator_IDs) = True) Then
                Return IMduable.enmMduType.Coordinator
            ElseIf (strFWVerXBee.StartsWith(c_Router_IDs) = True) Then
                Return IMduable.enmMduType.Router
            Else
                Return IMduable.enmMduType.Coordinator
            End If
        End Get
    End Property

    Public Property FirmwareVerXBee() As UInt16 Implements IMduable.FirmwareVerXBee
        Get
            Return (m_FirmwareVerXBee)
        End Get
        Set(ByVal Value As UInt16)
            m_FirmwareVerXBee = Value
        End Set
    End Property

    Public Property LowPanID() As UInt32 Implements IMduable.LowPanID
        Get
            Return CUInt(m_LowPanID)
        End Get
        Set(ByVal value As UInt32)
            ' Zero is rejected here, while HiPanID accepts it. Because the parameter is UInt32,
            ' the lower check only excludes 0.
            If (value >= 1 And value <= 65535) Then
                m_LowPanID = CInt(value)
            Else
                MessageBox.Show("Error! Property LowPanID : Value Out Of Range = " & value.ToString(), strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Public Property HiPanID() As UInt32 Implements IMduable.HiPanID
        Get
            Return CUInt(m_HiPanID)
        End Get
        Set(ByVal value As UInt32)
            If (value >= 0 And value <= 65535) Then
                m_HiPanID = CInt(value)
            Else
                MessageBox.Show("Error! Property HiPanID : Value Out Of Range = " & value.ToString(), strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Public Property LowDesAddr() As UInt32 Implements IMduable.LowDesAddr
        Get
            Return m_LowDesAddr
        End Get
        Set(ByVal Value As UInt32)
            m_LowDesAddr = Value
        End Set
    End Property

    Public Property HiDesAddr() As Int32 Implements IMduable.HiDesAddr
        Get
            Return (m_HiDesAddr)
        End Get
        Set(ByVal Value As Int32)
            m_HiDesAddr = Value
        End Set
    End Property

    Public Property LowSerialXBee() As UInt32 Implements IMduable.LowSerialXBee
        Get
            Return m_LowSerialXBee
        End Get
        Set(ByVal Value As UInt32)
            m_LowSerialXBee = Value
        End Set
    End Property

    Public Property HiSerialXBee() As UInt32 Implements IMduable.HiSerialXBee
        Get
            Return m_HiSerialXBee
        End Get
        Set(ByVal Value As UInt32)
            m_HiSerialXBee = Value
        End Set
    End Property

    Public Property SerialNumber() As String Implements IMduable.SerialNumber
        Get
            Return m_SerialNumber
        End Get
        Set(ByVal value As String)
            ' Truncates to the 4-character width of the serial field at offset 24. A Nothing value
            ' throws on .Length instead of being stored.
            If (value.Length > 4) Then
                m_SerialNumber = value.Substring(0, 4)
            Else
                m_SerialNumber = value
            End If
        End Set
    End Property

    Public Property ModuleVer() As String Implements IMduable.ModuleVer
        Get
            Return m_ModuleVer
        End Get
        Set(ByVal value As String)
            ' Truncated to 8 characters, the width ReadConfig decodes at offset 16.
            If (value.Length > 8) Then
                m_ModuleVer = value.Substring(0, 8)
            Else
                m_ModuleVer = value
            End If
        End Set
    End Property

    Public Property ModelName() As String Implements IMduable.ModelName
        Get
            Return m_ModelName
        End Get
        Set(ByVal value As String)
            ' Truncated to 16 characters, the width read at offset 0 by ReadConfig and
            ' GetModelName.
            If (value.Length > 16) Then
                m_ModelName = value.Substring(0, 16)
            Else
                m_ModelName = value
            End If
        End Set
    End Property

    Public Property ModuleName() As String Implements IMduable.ModuleName
        Get
            Return (m_ModuleName)
        End Get
        Set(ByVal value As String)
            ' Truncated to 20 characters, the width ReadConfig decodes at offset 32 and
            ' WriteConfig passes to StrToHex.
            If (value.Length > 20) Then
                m_ModuleName = value.Substring(0, 20)
            Else
                m_ModuleName = value
            End If
        End Set
    End Property

    Public Property PortCfg() As clsPortCfg Implements IMduable.PortCfg
        Get
            Return m_PortCfg
        End Get
        Set(ByVal value As clsPortCfg)
            m_PortCfg = value
        End Set
    End Property

    Public Property PacketLength() As UInt32 Implements IMduable.PacketLength
        Get
            Return m_PacketLength
        End Get
        Set(ByVal value As UInt32)
            ' Zero and anything above 1500 are rejected, so a bad device value keeps the earlier
            ' length (64 before the first accepted value).
            If (value >= 1 And value <= 1500) Then
                m_PacketLength = value
            Else
                MessageBox.Show("Error! Property PacketLength : Value Out Of Range = " & value.ToString(), strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Public Property CharTmOut() As Single Implements IMduable.CharTmOut
        Get
            Return m_CharTmOut
        End Get
        Set(ByVal value As Single)
            ' Fractional values such as the 3.5 default are allowed, because the range test is on
            ' a Single.
            If (value >= 1 And value <= 60000) Then
                m_CharTmOut = value
            Else
                MessageBox.Show("Error! Property CharTmOut : Value Out Of Range = " & value.ToString(), strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Public Property DelimiterCtrl() As IMduable.enmDelimiterCtrl Implements IMduable.DelimiterCtrl
        Get
            Return m_DelimiterCtrl
        End Get
        Set(ByVal value As IMduable.enmDelimiterCtrl)
            ' Relies on NotUse through Delimiter1_2 being numerically contiguous. Raw bytes cast
            ' to the enum in ReadConfig that fall outside this range end up here and are rejected.
            If (value >= IMduable.enmDelimiterCtrl.NotUse And value <= IMduable.enmDelimiterCtrl.Delimiter1_2) Then
                m_DelimiterCtrl = value
            Else
                MessageBox.Show("Error! Property DelimiterCtrl : Set value Incorrect.", strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Public Property DelimiterHex1() As Byte Implements IMduable.DelimiterHex1
        Get
            Return m_DelimiterHex1
        End Get
        Set(ByVal value As Byte)
            If (value >= 0 And value <= 255) Then
                m_DelimiterHex1 = value
            Else
                MessageBox.Show("Error! Property DelimiterHex1 : Value Out Of Range = " & value.ToString(), strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Public Property DelimiterHex2() As Byte Implements IMduable.DelimiterHex2
        Get
            Return m_DelimiterHex2
        End Get
        Set(ByVal value As Byte)
            If (value >= 0 And value <= 255) Then
                m_DelimiterHex2 = value
            Else
                MessageBox.Show("Error! Property DelimiterHex2 : Value Out Of Range = " & value.ToString(), strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Public Property StripCharEnable() As IMduable.enmEnable Implements IMduable.StripCharEnable
        Get
            Return m_StripCharEnable
        End Get
        Set(ByVal value As IMduable.enmEnable)
            ' Same contiguous-range test as DelimiterCtrl, applied to the Disable..Enable values
            ' of enmEnable.
            If (value >= IMduable.enmEnable.Disable And value <= IMduable.enmEnable.Enable) Then
                m_StripCharEnable = value
            Else
                MessageBox.Show("Error! Property StripCharEnable : Set value Incorrect.", strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

#End Region

#Region "Method Parser-Sender for Configuration"

    ''' <summary>
    ''' Reads four blocks in a fixed order and returns False at the first empty reply, leaving
    ''' earlier blocks already applied. In each request, the first four hex digits match the block's
    ''' byte offset and the last four its length. For example, 0x34 = 52 ends the module name at 32
    ''' + 20, and the next request starts at 0034 for 8 bytes, ending at 0x3C, where the third block
    ''' begins.
    ''' </summary>
    Public Function ReadConfig() As Boolean Implements IMduable.ReadConfig
        Dim StringSendCmd As String = "R"
        Try
            Dim DataBuff As String = frmMain.CropSendCommand(StringSendCmd, "00000034", 128)
            ' In VB, comparing a String with = Nothing is True for both Nothing and an empty
            ' string, so either counts as no reply.
            If (DataBuff = Nothing) Then
                Return False
            End If

            Me.ModelName = HexSubStr(DataBuff, 0, 16)
            Me.ModuleVer = HexSubStr(DataBuff, 16, 8)
            Me.SerialNumber = HexSubStr(DataBuff, 24, 4)
            Me.ModuleName = HexSubStr(DataBuff, 32, 20)

            DataBuff = frmMain.CropSendCommand(StringSendCmd, "00340008", 128)
            If (DataBuff = Nothing) Then
                Return False
            End If

            ' Decoded into the shared m_PortCfg in place. Byte 5 goes to m_serBufCtrl, which only
            ' RefreshControl reads.
            With (Me.PortCfg)
                .BaudRate = CType(HexSubByte(DataBuff, 0, 1), clsPortCfg.enmBaudRate)
                .DataBit = CType(HexSubByte(DataBuff, 1, 1), clsPortCfg.enmDataBit)
                .Parity = CType(HexSubByte(DataBuff, 2, 1), clsPortCfg.enmParity)
                .StopBit = CType(HexSubByte(DataBuff, 3, 1), clsPortCfg.enmStopBit)
                .TypCon = CType(HexSubByte(DataBuff, 4, 1), clsPortCfg.enmTypCon)
                m_serBufCtrl = CType(HexSubByte(DataBuff, 5, 1), Byte)
                .SerTimmingMode = CType(HexSubByte(DataBuff, 6, 1), clsPortCfg.enmSerMode)
                .NH = HexSubByte(DataBuff, 7, 1)
            End With

            DataBuff = frmMain.CropSendCommand(StringSendCmd, "003C000C", 128)
            If (DataBuff = Nothing) Then
                Return False
            End If

            ' Each value passes through its property setter, so an out-of-range device value only
            ' shows a message box and keeps the previous value, while ReadConfig still returns
            ' True. The block layout is a UInt32 at 0, a Single at 4, then four single bytes,
            ' giving 12 bytes (0x0C).
            Me.PacketLength = HexSubUInt(DataBuff, 0, 4, gPtcEndian)
            Me.CharTmOut = HexSubSng(DataBuff, 4, 4, gPtcEndian)
            Me.DelimiterCtrl = CType(HexSubByte(DataBuff, 8, 1), IMduable.enmDelimiterCtrl)
            Me.DelimiterHex1 = HexSubByte(DataBuff, 9, 1)
            Me.DelimiterHex2 = HexSubByte(DataBuff, 10, 1)
            Me.StripCharEnable = CType(HexSubByte(DataBuff, 11, 1), IMduable.enmEnable)

            DataBuff = frmMain.CropSendCommand(StringSendCmd, "0048001C", 128)
            If (DataBuff = Nothing) Then
                Return False
            End If

            Me.LowDesAddr = HexSubUInt(DataBuff, 0, 4, gPtcEndian)
            ' CInt of a UInt32 above Int32.MaxValue throws an OverflowException under VB's default
            ' overflow checking. That exception lands in the general catch below.
            Me.HiDesAddr = CInt(HexSubUInt(DataBuff, 4, 4, gPtcEndian))
            Me.LowSerialXBee = HexSubUInt(DataBuff, 8, 4, gPtcEndian)
            Me.HiSerialXBee = HexSubUInt(DataBuff, 12, 4, gPtcEndian)

            ' LowPanID rejects 0, so a device reporting 0 leaves the earlier value in place.
            Me.LowPanID = HexSubUInt(DataBuff, 16, 4, gPtcEndian)
            Me.HiPanID = HexSubUInt(DataBuff, 20, 4, gPtcEndian)
            ' Six UInt32 fields fill bytes 0..23, the UInt16 takes 24..25, and ScanCh and
            ' WirelessMode take 26 and 27, for a total of 28 bytes (0x1C).
            Me.FirmwareVerXBee = HexSubUShort(DataBuff, 24, 2, gPtcEndian)

            Me.ScanCh = HexSubByte(DataBuff, 26, 1)
            Me.WirelessMode = HexSubByte(DataBuff, 27, 1)

            ' Brings the main form back to the front after the four exchanges.
            frmMain.Activate()
            Return True

        Catch exception1 As Exception When Err.Number = 57
            MessageBox.Show("Error! Func ReadModuleConfig : Error Connection.", "Error! - " & frmMain.ProgramName, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Catch ex As Exception
            MessageBox.Show("Error! Func ReadModuleConfig : " & ex.ToString(), "Error! - " & frmMain.ProgramName, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes the same layout back in four commands and returns False at the first reply other than
    ''' OK, leaving earlier blocks already written. The first command targets only the module name
    ''' at 0x20 = 32 for 0x14 = 20 bytes, so model, version and serial number are not written here.
    ''' Exceptions also return False, without a message. WriteSerialNumber follows its write with
    ''' SVCR, the command that SaveConfig sends.
    ''' </summary>
    Public Function WriteConfig() As Boolean Implements IMduable.WriteConfig

        Dim StringSendCmd As String = ""
        Try
            StringSendCmd = String.Empty
            StringSendCmd = StrToHex(ModuleName, 20)
            If (frmMain.CropSendCommand("W", "00200014" & StringSendCmd, 128) <> "OK") Then
                Return False
            End If
            With (PortCfg)
                StringSendCmd = BytToHex(CByte(.BaudRate))
                StringSendCmd = StringSendCmd & BytToHex(CByte(.DataBit))
                StringSendCmd = StringSendCmd & BytToHex(CByte(.Parity))
                StringSendCmd = StringSendCmd & BytToHex(CByte(.StopBit))
                StringSendCmd = StringSendCmd & BytToHex(CByte(.TypCon))
                ' The buffer-control byte comes from the menu item's check state. RefreshControl
                ' sets that check from the last read, so the device value is echoed back only if
                ' RefreshControl ran in between.
                If (frmMain.tsmiserbufCtrl.Checked = True) Then
                    StringSendCmd = StringSendCmd & "01"
                Else
                    StringSendCmd = StringSendCmd & "00"
                End If
                ' Timing mode is forced to character timeout before encoding. This overwrites the
                ' value SaveFrmControl took from the radios, and the change persists in PortCfg.
                .SerTimmingMode = clsPortCfg.enmSerMode._CHAR_TMO
                StringSendCmd = StringSendCmd & BytToHex(CByte(.SerTimmingMode))
                StringSendCmd = StringSendCmd & BytToHex(CType(.NH, Byte))
            End With

            If (frmMain.CropSendCommand("W", "00340008" & StringSendCmd, 128) <> "OK") Then
                Return False
            End If

            ' Must mirror ReadConfig's 12-byte layout at 0x3C. Reordering these appends without
            ' matching ReadConfig would scramble the round trip.
            StringSendCmd = UIntToHex(PacketLength, gPtcEndian)
            StringSendCmd = StringSendCmd & SngToHex(CSng(CharTmOut), gPtcEndian)
            StringSendCmd = StringSendCmd & BytToHex(CByte(DelimiterCtrl))
            StringSendCmd = StringSendCmd & BytToHex(CByte(DelimiterHex1))
            StringSendCmd = StringSendCmd & BytToHex(CByte(DelimiterHex2))
            StringSendCmd = StringSendCmd & BytToHex(CByte(StripCharEnable))

            If (frmMain.CropSendCommand("W", "003C000C" & StringSendCmd, 128) <> "OK") Then
                Return False
            End If

            StringSendCmd = UIntToHex(LowDesAddr, gPtcEndian)
            ' CUInt of a negative HiDesAddr throws under default overflow checking, and the catch
            ' below then returns False.
            StringSendCmd = StringSendCmd & UIntToHex(CUInt(HiDesAddr), gPtcEndian)
            StringSendCmd = StringSendCmd & UIntToHex(LowSerialXBee, gPtcEndian)
            StringSendCmd = StringSendCmd & UIntToHex(HiSerialXBee, gPtcEndian)

            ' Follows ReadConfig's 28-byte block at 0x48: four UInt32 address and serial fields,
            ' the two PAN halves, the UInt16 firmware version, then ScanCh and WirelessMode.
            StringSendCmd = StringSendCmd & UIntToHex(LowPanID, gPtcEndian)
            StringSendCmd = StringSendCmd & UIntToHex(HiPanID, gPtcEndian)
            StringSendCmd = StringSendCmd & UShortToHex(CUShort(FirmwareVerXBee), gPtcEndian)

            StringSendCmd = StringSendCmd & BytToHex(CByte(ScanCh))
            StringSendCmd = StringSendCmd & BytToHex(CByte(WirelessMode))

            If (frmMain.CropSendCommand("W", "0048001C" & StringSendCmd, 128) <> "OK") Then
                Return False
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes the serial at 0x18 = 24 for 4 bytes, the field ReadConfig reads at offset 24, then
    ''' sends SVCR. Returns True only when both replies are OK. There is no Try, so exceptions reach
    ''' the caller. m_SerialNumber isn't updated; a later ReadConfig picks up the new value.
    ''' </summary>
    Public Function WriteSerialNumber(ByVal NewSerialNumber As String) As Boolean Implements IMduable.WriteSerialNumber
        Dim StringSendCmd As String = ""
        StringSendCmd = StrToHex(NewSerialNumber, 4)
        If (frmMain.SendCommand("W", "00180004" & StringSendCmd, -1, 3) <> "OK") Then
            Return False
        End If
        If (frmMain.SendCommand("", "SVCR", -1, 3) = "OK") Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Reads 0x10 = 16 bytes at offset 0. Returns an empty string both on no reply and on any
    ''' exception, so failure looks the same as a blank name.
    ''' </summary>
    Public Function GetModelName() As String Implements IMduable.GetModelName
        Try
            Dim DataBuff As String = frmMain.SendCommand("R", "00000010", -1, 3)
            If (DataBuff = Nothing) Then
                Return ""
            End If
            Return HexSubStr(DataBuff, 0, 16)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Reads 8 bytes at 0x10 = 16, the same offset ReadConfig uses for ModuleVer. Failures return
    ''' an empty string.
    ''' </summary>
    Public Function GetModuleVersion() As String Implements IMduable.GetModuleVersion
        Try
            Dim DataBuff As String = frmMain.SendCommand("R", "00100008", -1, 3)
            If (DataBuff = Nothing) Then
                Return ""
            End If
            Return HexSubStr(DataBuff, 0, 8)
        Catch ex As Exception
            Return ""
        End Try
    End Function

#End Region

#Region "Standard Function"
    ''' <summary>
    ''' Copies every property into frmMain. Combo indices are the enum or byte values themselves, so
    ''' each combo's item order must follow that numbering. The port section runs outside the Try,
    ''' so an invalid index throws to the caller. Inside the Try, any failure silently skips the
    ''' remaining assignments, including enabling the groups and showing the menu items.
    ''' </summary>
    Public Sub RefreshControl() Implements IMduable.RefreshControl
        With (m_PortCfg)
            frmMain.cmbBaudRate.SelectedIndex = CInt(.BaudRate)
            frmMain.cmbDataBit.SelectedIndex = CInt(.DataBit)
            frmMain.cmbParity.SelectedIndex = CInt(.Parity)
            frmMain.cmbStopBit.SelectedIndex = CInt(.StopBit)
            If (m_serBufCtrl = 1) Then
                frmMain.tsmiserbufCtrl.CheckState = CheckState.Checked
            Else
                frmMain.tsmiserbufCtrl.CheckState = CheckState.Unchecked
            End If

            ' Any mode other than _FRC_TMO selects the character-timeout radio.
            If (.SerTimmingMode = clsPortCfg.enmSerMode._FRC_TMO) Then
                frmMain.rdoFrctmo.Checked = True
            Else
                frmMain.rdoChartmo.Checked = True
            End If
        End With
        Try
            With frmMain
                .nudPakLen.Value = CType(Me.PacketLength, Decimal)
                .nudChrTmout.Value = CType(Me.CharTmOut, Decimal)
                .nudDlmHex1.Value = CType(Me.DelimiterHex1, Decimal)
                .nudDlmHex2.Value = CType(Me.DelimiterHex2, Decimal)
                .cmbStripChar.SelectedIndex = CInt(Me.StripCharEnable)
                ' A delimiter value matching no case leaves all the radios as they were.
                Select Case CInt(Me.DelimiterCtrl)
                    Case CInt(IMduable.enmDelimiterCtrl.NotUse)
                        .radDlmDis.Checked = True
                    Case CInt(IMduable.enmDelimiterCtrl.Delimiter1)
                        .radDlmEn.Checked = True
                        .radDlm1.Checked = True
                    Case CInt(IMduable.enmDelimiterCtrl.Delimiter1_2)
                        .radDlmEn.Checked = True
                        .radDlm12.Checked = True
                End Select

                ' NumericUpDown.Value throws an ArgumentOutOfRangeException outside the control's
                ' Minimum..Maximum. The empty catch hides it, and everything after that line is
                ' skipped.
                .nudHiDesAddr.Value = CType(Me.HiDesAddr, Decimal)
                .nudLowDesAddr.Value = CType(Me.LowDesAddr, Decimal)
                .nudHiSerialXBee.Value = CType(Me.HiSerialXBee, Decimal)
                .nudLowSerialXBee.Value = CType(Me.LowSerialXBee, Decimal)

                .nudHiPanID.Value = CType(Me.HiPanID, Decimal)
                .nudLowPanID.Value = CType(Me.LowPanID, Decimal)
                .nudFirmwareVerXBee.Value = CType(Me.FirmwareVerXBee, Decimal)

                ' The channel number doubles as the combo index. SaveFrmControl converts back from
                ' the combo text through conv_to_ch.
                .cmbScanCh.SelectedIndex = CInt(Me.ScanCh)

                .lblModel.Text = Me.ModelName
                .txtMduName.Text = ModuleName
                .txtMduName.Enabled = True
                .gpbPackCtrl.Enabled = True
                .gpbSerial.Enabled = True
                .pnlNetwork.Enabled = True
                .pnlMode.Visible = False
                .tsmiRouterNumber.Visible = True
                .tsmiRouterNumber.Enabled = True
                .tsmiSerialType.Visible = True
                .tsmiSerialType.Enabled = True
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The inverse of RefreshControl; since it is Private, it is reached through IMduable. Values
    ''' go through the setters, so a rejected value shows a message box and keeps the old one while
    ''' the function still returns True. Only exceptions, such as a Convert overflow, return False,
    ''' and fields assigned before the failing line stay updated. TypCon and NH are not taken from
    ''' the form.
    ''' </summary>
    Private Function SaveFrmControl() As Boolean Implements IMduable.SaveFrmControl
        Try
            With (m_PortCfg)
                .BaudRate = CType(CByte(frmMain.cmbBaudRate.SelectedIndex), clsPortCfg.enmBaudRate)
                .DataBit = CType(CByte(frmMain.cmbDataBit.SelectedIndex), clsPortCfg.enmDataBit)
                .Parity = CType(CByte(frmMain.cmbParity.SelectedIndex), clsPortCfg.enmParity)
                .StopBit = CType(CByte(frmMain.cmbStopBit.SelectedIndex), clsPortCfg.enmStopBit)
                Dim SerTimmingMode As clsPortCfg.enmSerMode = clsPortCfg.enmSerMode._CHAR_TMO
                If (frmMain.rdoChartmo.Checked = True) Then
                    SerTimmingMode = clsPortCfg.enmSerMode._CHAR_TMO
                Else
                    SerTimmingMode = clsPortCfg.enmSerMode._FRC_TMO
                End If
                .SerTimmingMode = SerTimmingMode
            End With

            With (frmMain)
                PacketLength = Convert.ToUInt32(.nudPakLen.Value)
                CharTmOut = Convert.ToSingle(.nudChrTmout.Value)
                DelimiterHex1 = Convert.ToByte(.nudDlmHex1.Value)
                DelimiterHex2 = Convert.ToByte(.nudDlmHex2.Value)
                StripCharEnable = CType(CByte(.cmbStripChar.SelectedIndex), IMduable.enmEnable)

                ' If radDlmEn is checked but neither sub-radio is, or if neither radDlmDis nor
                ' radDlmEn is checked, DelimiterCtrl keeps its previous value.
                If (.radDlmDis.Checked = True) Then
                    DelimiterCtrl = IMduable.enmDelimiterCtrl.NotUse
                ElseIf (.radDlmEn.Checked = True) Then
                    If (.radDlm1.Checked = True) Then
                        DelimiterCtrl = IMduable.enmDelimiterCtrl.Delimiter1
                    End If
                    If (.radDlm12.Checked = True) Then
                        DelimiterCtrl = IMduable.enmDelimiterCtrl.Delimiter1_2
                    End If
                End If

                HiDesAddr = Convert.ToInt32(.nudHiDesAddr.Value)
                LowDesAddr = Convert.ToUInt32(.nudLowDesAddr.Value)
                HiSerialXBee = Convert.ToUInt32(.nudHiSerialXBee.Value)
                LowSerialXBee = Convert.ToUInt32(.nudLowSerialXBee.Value)

                ' HiPanID is set to 0 here whatever nudHiPanID shows, and 0 lies within that
                ' setter's 0..65535 range.
                HiPanID = Convert.ToUInt32(0)
                LowPanID = Convert.ToUInt32(.nudLowPanID.Value)
                FirmwareVerXBee = Convert.ToUInt16(.nudFirmwareVerXBee.Value)

                ' The channel comes from the combo text rather than its index, and the ScanCh
                ' setter then range-checks it against 0..14.
                ScanCh = .conv_to_ch(.cmbScanCh.Text)
                ModuleName = .txtMduName.Text
            End With
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sends SVCR with an empty command letter, passing 5000 and 3 as SendCommand's last two
    ''' arguments. Only an exact OK reply gives True.
    ''' </summary>
    Public Function SaveConfig() As Boolean Implements IMduable.SaveConfig
        If (frmMain.SendCommand("", "SVCR", 5000, 3) <> "OK") Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Same exchange as SaveConfig, but with RSTSYS. Any reply other than OK, including none,
    ''' returns False.
    ''' </summary>
    Public Function ResetSystem() As Boolean Implements IMduable.ResetSystem
        If (frmMain.SendCommand("", "RSTSYS", 5000, 3) <> "OK") Then
            Return False
        End If
        Return True
    End Function

#End Region

End Class
