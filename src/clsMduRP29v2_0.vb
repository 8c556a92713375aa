' Mirrors a module's configuration registers in memory and moves them between the device and the
' main form. ReadConfig fetches four consecutive register blocks through frmMain.CropSendCommand
' and decodes each one by byte offset into the properties. The property setters cut strings to
' their register width, and they reject out-of-range numbers with a message box instead of
' throwing. RefreshControl copies the properties onto frmMain's controls, SaveFrmControl copies
' edited control values back, and WriteConfig sends the same blocks to the device. SaveConfig
' sends the SVCR command that WriteSerialNumber also issues after its own write. gPtcEndian, set
' in the constructor, fixes the byte order of the multi-byte fields.
Option Explicit On

Imports System.Globalization

Public Class clsMduRP29v2_0
    Implements IMduable

    Private ReadOnly f_Cul As New CultureInfo("", True)

    Public ReadOnly Property strErrTitle() As String
        Get
            ' Caption for the setters' out-of-range message boxes; ReadConfig builds its own
            ' caption instead.
            Return "Error! " & Me.ToString() & " Class - " & frmMain.ProgramName
        End Get
    End Property

    Public Sub New(ByVal ptcEndian As DATA_ENDIAN)
        ' Field initializers run before the constructor body, so this value replaces the
        ' little-endian default on gPtcEndian for every encode and decode call that takes an
        ' endian argument.
        gPtcEndian = ptcEndian
    End Sub

    Dim m_Coor_en As Byte = 0
    ''' <summary>
    ''' Stored without validation; it is byte 27, the last byte of the network block, in both
    ''' ReadConfig and WriteConfig.
    ''' </summary>
    Public Property WirelessMode() As Byte Implements IMduable.WirelessMode
        Get
            Return m_Coor_en
        End Get
        Set(ByVal value As Byte)
            m_Coor_en = value
        End Set
    End Property

    Private m_ScanCh As Byte = 1
    Public Property ScanCh() As Byte Implements IMduable.ScanCh
        Get
            Return m_ScanCh
        End Get
        Set(ByVal value As Byte)
            ' Accepted range is 0 to 14. Anything else shows a message and keeps the previous
            ' channel (initially 1), so ReadConfig and SaveFrmControl carry on. RefreshControl
            ' uses the value directly as cmbScanCh's SelectedIndex.
            If value >= 0 AndAlso value <= 14 Then
                m_ScanCh = value
            Else
                MessageBox.Show("Error! Property ScanCh : Value Out Of Range = " + value.ToString(), strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Dim m_FirmwareVerXBee As UInt16
    Public Property FirmwareVerXBee() As UInt16 Implements IMduable.FirmwareVerXBee
        Get
            Return m_FirmwareVerXBee
        End Get
        Set(ByVal value As UInt16)
            m_FirmwareVerXBee = value
        End Set
    End Property

    Dim m_LowPanID As Integer = 1
    Public Property LowPanID() As UInt32 Implements IMduable.LowPanID
        Get
            Return m_LowPanID
        End Get
        Set(ByVal value As UInt32)
            ' The lower bound is 1 here but 0 for HiPanID, so a 0 read from the device or a file
            ' is refused and the old value kept.
            If value >= 1 AndAlso value <= 65535 Then
                m_LowPanID = value
            Else
                MessageBox.Show("Error! Property LowPanID : Value Out Of Range = " + value.ToString(), strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Dim m_HiPanID As Integer = 1
    Public Property HiPanID() As UInt32 Implements IMduable.HiPanID
        Get
            Return m_HiPanID
        End Get
        Set(ByVal value As UInt32)
            If value >= 0 AndAlso value <= 65535 Then
                m_HiPanID = value
            Else
                MessageBox.Show("Error! Property HiPanID : Value Out Of Range = " + value.ToString(), strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Dim m_LowDesAddr As UInteger
    Public Property LowDesAddr() As UInt32 Implements IMduable.LowDesAddr
        Get
            Return m_LowDesAddr
        End Get
        Set(ByVal value As UInt32)
            m_LowDesAddr = value
        End Set
    End Property

    Dim m_HiDesAddr As Integer
    Public Property HiDesAddr() As Integer Implements IMduable.HiDesAddr
        Get
            Return m_HiDesAddr
        End Get
        Set(ByVal value As Integer)
            m_HiDesAddr = value
        End Set
    End Property

    Dim m_LowSerialXBee As UInteger

    Public Property LowSerialXBee() As UInt32 Implements IMduable.LowSerialXBee
        Get
            Return m_LowSerialXBee
        End Get
        Set(ByVal value As UInt32)
            m_LowSerialXBee = value
        End Set
    End Property

    Dim m_HiSerialXBee As UInteger

    Public Property HiSerialXBee() As UInt32 Implements IMduable.HiSerialXBee
        Get
            Return m_HiSerialXBee
        End Get
        Set(ByVal value As UInt32)
            m_HiSerialXBee = value
        End Set
    End Property

    Dim m_SerialNumber As String = "0000"
    Public Property SerialNumber() As String Implements IMduable.SerialNumber
        Get
            Return m_SerialNumber
        End Get
        Set(ByVal value As String)
            ' Longer text is cut to the 4-byte serial register width, e.g. "12345" becomes "1234";
            ' the value must not be Nothing, since Length is read first.
            If value.Length > 4 Then
                m_SerialNumber = value.Substring(0, 4)
            Else
                m_SerialNumber = value
            End If
        End Set
    End Property

    Dim m_ModuleVer As String = "_"
    Public Property ModuleVer() As String Implements IMduable.ModuleVer
        Get
            Return m_ModuleVer
        End Get
        Set(ByVal value As String)
            ' Cut to 8 characters, the width ReadConfig decodes at offset 16.
            If value.Length > 8 Then
                m_ModuleVer = value.Substring(0, 8)
            Else
                m_ModuleVer = value
            End If
        End Set
    End Property

    Dim m_ModelName As String = ""
    Public Property ModelName() As String Implements IMduable.ModelName
        Get
            Return m_ModelName
        End Get
        Set(ByVal value As String)
            ' Cut to 16 characters, the width of the model name slice at offset 0.
            If value.Length > 16 Then
                m_ModelName = value.Substring(0, 16)
            Else
                m_ModelName = value
            End If
        End Set
    End Property

    Dim m_ModuleName As String = ""
    Public Property ModuleName() As String Implements IMduable.ModuleName
        Get
            Return m_ModuleName
        End Get
        Set(ByVal value As String)
            ' Cut to 20 characters, the width written at 0x0020 by WriteConfig.
            If value.Length > 20 Then
                m_ModuleName = value.Substring(0, 20)
            Else
                m_ModuleName = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' ReadConfig and WriteConfig reach the object through this property, while RefreshControl and
    ''' SaveFrmControl use m_PortCfg directly; both paths act on whichever instance is currently
    ''' stored.
    ''' </summary>
    Dim m_PortCfg As New clsPortCfg()
    Public Property PortCfg() As clsPortCfg Implements IMduable.PortCfg
        Get
            Return m_PortCfg
        End Get
        Set(ByVal value As clsPortCfg)
            m_PortCfg = value
        End Set
    End Property
    ''' <summary>
    ''' Holds byte 5 of the port block as last read. Only RefreshControl reads it, to set the
    ''' tsmiserbufCtrl menu check, and WriteConfig takes the flag from that menu check rather than
    ''' from this field.
    ''' </summary>
    Dim m_serBufCtrl As Byte = 0

    Dim m_PacketLength As UInt32 = 64 '64 Byte
    Public Property PacketLength() As UInt32 Implements IMduable.PacketLength
        Get
            Return m_PacketLength
        End Get
        Set(ByVal value As UInt32)
            ' Allowed range is 1 to 1500 bytes. A rejected value, e.g. 0 read from the device,
            ' keeps the previous length (initially 64).
            If value >= 1 AndAlso value <= 1500 Then
                m_PacketLength = value
            Else
                MessageBox.Show("Error! Property PacketLength : Value Out Of Range = " + value.ToString(), strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Dim m_CharTmOut As Single = 3.5
    Public Property CharTmOut() As Single Implements IMduable.CharTmOut '3.5 mSec
        Get
            Return m_CharTmOut
        End Get
        Set(ByVal value As Single)
            ' Allowed range is 1.0 to 100.0; a rejected value keeps the previous timeout.
            If value >= 1.0 AndAlso value <= 100.0 Then
                m_CharTmOut = value
            Else
                MessageBox.Show("Error! Property CharTmOut : Value Out Of Range = " + value.ToString(), strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Dim m_DelimiterCtrl As IMduable.enmDelimiterCtrl = IMduable.enmDelimiterCtrl.NotUse
    Public Property DelimiterCtrl() As IMduable.enmDelimiterCtrl Implements IMduable.DelimiterCtrl
        Get
            Return Me.m_DelimiterCtrl
        End Get
        Set(ByVal value As IMduable.enmDelimiterCtrl)
            ' Only the enum span NotUse through Delimiter1_2 is accepted. ReadConfig passes a raw
            ' byte here, so an unknown code keeps the previous setting.
            If value >= IMduable.enmDelimiterCtrl.NotUse And value <= IMduable.enmDelimiterCtrl.Delimiter1_2 Then
                Me.m_DelimiterCtrl = value
            Else
                MessageBox.Show("Error! Property DelimiterCtrl : Set value Incorrect.", strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Dim m_DelimiterHex1 As Byte
    Public Property DelimiterHex1() As Byte Implements IMduable.DelimiterHex1
        Get
            Return Me.m_DelimiterHex1
        End Get
        Set(ByVal value As Byte)
            ' Any byte is accepted; it is stored at offset 9 of the pack block.
            If value >= 0 AndAlso value <= 255 Then
                Me.m_DelimiterHex1 = value
            Else
                MessageBox.Show("Error! Property DelimiterHex1 : Value Out Of Range = " + value.ToString(), strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property
    Dim m_DelimiterHex2 As Byte
    Public Property DelimiterHex2() As Byte Implements IMduable.DelimiterHex2
        Get
            Return Me.m_DelimiterHex2
        End Get
        Set(ByVal value As Byte)
            If value >= 0 AndAlso value <= 255 Then
                Me.m_DelimiterHex2 = value
            Else
                MessageBox.Show("Error! Property DelimiterHex2 : Value Out Of Range = " + value.ToString(), strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Dim m_StripCharEnable As IMduable.enmEnable
    Public Property StripCharEnable() As IMduable.enmEnable Implements IMduable.StripCharEnable
        Get
            Return Me.m_StripCharEnable
        End Get
        Set(ByVal value As IMduable.enmEnable)
            ' Also used as cmbStripChar's SelectedIndex, so the combo's item order must match the
            ' enum's numeric values.
            If value >= IMduable.enmEnable.Disable And value <= IMduable.enmEnable.Enable Then
                Me.m_StripCharEnable = value
            Else
                MessageBox.Show("Error! Property StripCharEnable : Set value Incorrect.", strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Dim gPtcEndian As DATA_ENDIAN = DATA_ENDIAN.__L_ENDIAN

    ''' <summary>
    ''' Reads four contiguous blocks in address order. Each request gives address and length as
    ''' eight hex digits, e.g. 00340008 asks for 8 bytes at 0x0034, and each decode uses byte
    ''' offsets within that block. An empty reply stops the read and returns False, but blocks
    ''' decoded earlier keep their new values. Values pass through the setters, so a bad field shows
    ''' a message and keeps its old value rather than failing the read.
    ''' </summary>
    Public Function ReadConfig() As Boolean Implements IMduable.ReadConfig
        Try
            Dim strReadStr As String = "" 'original string
            'Model Name
            strReadStr = frmMain.CropSendCommand("R", "00000034", 128)  ' 0x(00000 034)(ModelName 16 char + Module Version 8 char + SerialNumber 4 char + Module Name 20 char)
            If strReadStr = "" Then Return False
            Me.ModelName = HexSubStr(strReadStr, 0, 16)
            Me.ModuleVer = HexSubStr(strReadStr, 16, 8)
            Me.SerialNumber = HexSubStr(strReadStr, 24, 4)
            ' ModuleName starts at offset 32 although 16+8+4 = 28, so bytes 28 to 31 are skipped;
            ' 32+20 = 52 = 0x34, the requested length.
            Me.ModuleName = HexSubStr(strReadStr, 32, 20)

            'Port Config , Other Config 08byte 0x(00340008)
            strReadStr = frmMain.CropSendCommand("R", "00340008", 128)
            If strReadStr = "" Then Return False
            With Me.PortCfg
                ' Bytes 0 to 3 are stored as raw codes that RefreshControl uses directly as combo
                ' SelectedIndex values.
                .BaudRate = HexSubByte(strReadStr, 0, 1)
                .DataBit = HexSubByte(strReadStr, 1, 1)
                .Parity = HexSubByte(strReadStr, 2, 1)
                .StopBit = HexSubByte(strReadStr, 3, 1)
            End With
            ' Bytes 4, 6 and 7 are not decoded; WriteConfig writes them back as 00.
            m_serBufCtrl = HexSubByte(strReadStr, 5, 1)

            'PackControlByte 12 byte 0x(003C000C)
            strReadStr = frmMain.CropSendCommand("R", "003C000C", 128)
            If strReadStr = "" Then Return False
            ' 0x003C = 0x34 + 8, right after the port block. The block is 4+4+1+1+1+1 = 12 bytes,
            ' and CharTmOut is decoded as a 4-byte single in gPtcEndian order.
            Me.PacketLength = HexSubUInt(strReadStr, 0, 4, Me.gPtcEndian)
            Me.CharTmOut = HexSubSng(strReadStr, 4, 4, Me.gPtcEndian)
            Me.DelimiterCtrl = HexSubByte(strReadStr, 8, 1)
            Me.DelimiterHex1 = HexSubByte(strReadStr, 9, 1)
            Me.DelimiterHex2 = HexSubByte(strReadStr, 10, 1)
            Me.StripCharEnable = HexSubByte(strReadStr, 11, 1)

            'Network Control Byte 28 byte 0x(0048001C)
            strReadStr = frmMain.CropSendCommand("R", "0048001C", 128)
            If strReadStr = "" Then Return False
            ' 0x0048 = 0x3C + 12. Six 4-byte fields take 24 bytes, the 2-byte firmware value sits
            ' at offset 24, and ScanCh at 26 and WirelessMode at 27 make up the 28 (0x1C) bytes
            ' requested.
            Me.LowDesAddr = HexSubUInt(strReadStr, 0, 4, Me.gPtcEndian)
            Me.HiDesAddr = HexSubUInt(strReadStr, 4, 4, Me.gPtcEndian)
            Me.LowSerialXBee = HexSubUInt(strReadStr, 8, 4, Me.gPtcEndian)
            Me.HiSerialXBee = HexSubUInt(strReadStr, 12, 4, Me.gPtcEndian)
            Me.LowPanID = HexSubUInt(strReadStr, 16, 4, Me.gPtcEndian)
            Me.HiPanID = HexSubUInt(strReadStr, 20, 4, Me.gPtcEndian)
            Me.FirmwareVerXBee = HexSubUShort(strReadStr, 24, 2, Me.gPtcEndian)
            Me.ScanCh = HexSubByte(strReadStr, 26, 1)
            Me.WirelessMode = HexSubByte(strReadStr, 27, 1)

            Return True
        Catch ioex As System.IO.IOException
            MessageBox.Show("Error! Func ReadModuleConfig : Error Connection.", "Error! - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Catch ex As Exception
            MessageBox.Show("Error! Func ReadModuleConfig : " + ex.ToString(), "Error! - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    Public ReadOnly Property ModuleType() As IMduable.enmMduType Implements IMduable.ModuleType
        Get
            ' Recomputed on every read from the hex text of FirmwareVerXBee, so changing that
            ' field, as SaveFrmControl does, changes the reported type. Text starting with 23
            ' means Repeater, and anything else means Coordinator.
            If UShortToHex(FirmwareVerXBee).StartsWith("23") Then
                Return IMduable.enmMduType.Repeater
            Else
                Return IMduable.enmMduType.Coordinator
            End If
        End Get
    End Property

    ''' <summary>
    ''' Sends the blocks in ReadConfig's order, each as address and length followed by the data in
    ''' hex, and stops at the first reply that is not OK, leaving earlier blocks already written.
    ''' From the identity block only Module Name is sent; ModelName, ModuleVer and SerialNumber are
    ''' never written here. Any exception returns False without a message.
    ''' </summary>
    Public Function WriteConfig() As Boolean Implements IMduable.WriteConfig
        Try
            Dim strSend As String = "" 'original string
            'Module Name
            strSend = StrToHex(ModuleName, 20)   ' 0x(00200014)(Module Name 20 char)
            ' 0x0020 = 32 with length 0x14 = 20 covers exactly the ModuleName slice that
            ' ReadConfig decodes from offset 32.
            If frmMain.CropSendCommand("W", "00200014" + strSend, 128) <> "OK" Then Return False

            'Port Config , Other Config 08 byte 0x(00340008)
            With Me.PortCfg
                strSend = BytToHex(.BaudRate)
                strSend &= BytToHex(.DataBit)
                strSend &= BytToHex(.Parity)
                strSend &= BytToHex(.StopBit)
                ' The eight bytes are baud, data, parity, stop, 00, buffer flag, 00, 00; the
                ' buffer flag comes from the menu check, not from m_serBufCtrl.
                strSend &= "00"
                If frmMain.tsmiserbufCtrl.Checked Then
                    strSend &= "01"
                Else
                    strSend &= "00"
                End If
                strSend &= "00"
                strSend &= "00"
            End With

            If frmMain.CropSendCommand("W", "00340008" + strSend, 128) <> "OK" Then Return False

            'PackControlByte 12 byte 0x(003C000C)
            strSend = UIntToHex(Me.PacketLength, Me.gPtcEndian)
            strSend &= SngToHex(Me.CharTmOut, Me.gPtcEndian)
            strSend &= BytToHex(Me.DelimiterCtrl)
            strSend &= BytToHex(Me.DelimiterHex1)
            strSend &= BytToHex(Me.DelimiterHex2)
            strSend &= BytToHex(Me.StripCharEnable)
            If frmMain.CropSendCommand("W", "003C000C" + strSend, 128) <> "OK" Then Return False

            'Network Control Byte 28 byte 0x(0048001C)
            strSend = UIntToHex(Me.LowDesAddr, Me.gPtcEndian)
            strSend &= UIntToHex(Me.HiDesAddr, Me.gPtcEndian)
            strSend &= UIntToHex(LowSerialXBee, Me.gPtcEndian)
            strSend &= UIntToHex(HiSerialXBee, Me.gPtcEndian)
            strSend &= UIntToHex(Me.LowPanID, Me.gPtcEndian)
            strSend &= UIntToHex(Me.HiPanID, Me.gPtcEndian)
            strSend &= UShortToHex(Me.FirmwareVerXBee, Me.gPtcEndian)
            strSend &= BytToHex(Me.ScanCh)
            strSend &= BytToHex(Me.WirelessMode)
            If frmMain.CropSendCommand("W", "0048001C" + strSend, 128) <> "OK" Then Return False

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes four bytes at 0x0018, which is offset 24 of the identity block, and sends SVCR only
    ''' if that write is answered OK. It returns True only when both replies are OK. The in-memory
    ''' SerialNumber is left unchanged, and exceptions are not caught here.
    ''' </summary>
    Public Function WriteSerialNumber(ByVal NewSerialNumber As String) As Boolean Implements IMduable.WriteSerialNumber
        Dim strSend As String = "" 'original string
        strSend = StrToHex(NewSerialNumber, 4)   ' 0x(00180004)(Serial Number 04 char)
        If frmMain.SendCommand("W", "00180004" + strSend, -1, 3) <> "OK" Then
            Return False
        Else
            If frmMain.SendCommand("", "SVCR", -1, 3) = "OK" Then
                Return True
            Else
                Return False
            End If
        End If
    End Function

    ''' <summary>
    ''' Reads only the 16-byte model name at 0x0000; an empty reply and any exception both yield "".
    ''' </summary>
    Public Function GetModelName() As String Implements IMduable.GetModelName
        'Model Name
        Try
            Dim strReadStr As String = frmMain.SendCommand("R", "00000010", -1, 3)  ' 0x(0000 0010)(ModelName 16 char)
            If strReadStr = "" Then Return ""
            Return HexSubStr(strReadStr, 0, 16)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Same pattern for the 8 bytes at 0x0010, the slice that ReadConfig decodes at offset 16.
    ''' </summary>
    Public Function GetModuleVersion() As String Implements IMduable.GetModuleVersion
        Try
            Dim strReadStr As String = frmMain.SendCommand("R", "00100008", -1, 3)  ' 0x(0010 0008)(Module Version 8 char)
            If strReadStr = "" Then Return ""
            Return HexSubStr(strReadStr, 0, 8)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Pushes the in-memory values to frmMain without checks. Combo boxes take field values as
    ''' SelectedIndex, so e.g. BaudRate 3 selects the fourth item, and each value must be below the
    ''' combo's item count. The closing lines lock the module name, pack and serial groups and leave
    ''' only the network panel editable.
    ''' </summary>
    Public Sub RefreshControl() Implements IMduable.RefreshControl
        With m_PortCfg
            frmMain.cmbBaudRate.SelectedIndex = .BaudRate
            frmMain.cmbDataBit.SelectedIndex = .DataBit
            frmMain.cmbParity.SelectedIndex = .Parity
            frmMain.cmbStopBit.SelectedIndex = .StopBit
            If Me.m_serBufCtrl = 1 Then
                frmMain.tsmiserbufCtrl.CheckState = CheckState.Checked
            Else
                frmMain.tsmiserbufCtrl.CheckState = CheckState.Unchecked
            End If
        End With
        With frmMain
            .nudPakLen.Value = PacketLength
            .nudChrTmout.Value = CharTmOut
            .nudDlmHex1.Value = DelimiterHex1
            .nudDlmHex2.Value = DelimiterHex2
            .cmbStripChar.SelectedIndex = StripCharEnable

            ' NotUse only checks radDlmDis; radDlm1 and radDlm12 keep whatever state they already
            ' had.
            Select Case DelimiterCtrl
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
            .cmbScanCh.SelectedIndex = ScanCh

            .lblModel.Text = ModelName
            .txtMduName.Text = ModuleName

            .txtMduName.Enabled = False
            .gpbPackCtrl.Enabled = False
            .gpbSerial.Enabled = False
            .pnlNetwork.Enabled = True
            .pnlMode.Visible = False
            .tsmiRouterNumber.Visible = False
        End With
    End Sub

    ''' <summary>
    ''' Copies the form back into the fields through the validating setters. A rejected value shows
    ''' a message and keeps its old value, and the method still returns True; False comes only from
    ''' an exception such as a failed Decimal conversion. WriteConfig sends the fields, not the
    ''' controls, so this must run first for form edits to reach the device. The buffer flag is not
    ''' copied here.
    ''' </summary>
    Private Function SaveFrmControl() As Boolean Implements IMduable.SaveFrmControl
        Try
            With m_PortCfg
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

                If .radDlmDis.Checked Then
                    Me.DelimiterCtrl = IMduable.enmDelimiterCtrl.NotUse
                ' With radDlmEn checked but neither sub-option checked, DelimiterCtrl keeps its
                ' previous value.
                ElseIf .radDlmEn.Checked Then
                    If .radDlm1.Checked Then DelimiterCtrl = IMduable.enmDelimiterCtrl.Delimiter1
                    If .radDlm12.Checked Then DelimiterCtrl = IMduable.enmDelimiterCtrl.Delimiter1_2
                End If

                Me.HiDesAddr = .nudHiDesAddr.Value
                Me.LowDesAddr = .nudLowDesAddr.Value
                Me.LowSerialXBee = .nudLowSerialXBee.Value
                Me.HiSerialXBee = .nudHiSerialXBee.Value
                Me.LowPanID = .nudLowPanID.Value
                ' HiPanID is set to 0 whatever nudHiPanID shows.
                Me.HiPanID = 0
                Me.FirmwareVerXBee = .nudFirmwareVerXBee.Value
                ' ScanCh is taken from the combo text through conv_to_ch, whereas RefreshControl
                ' sets the combo by index.
                Me.ScanCh = .conv_to_ch(.cmbScanCh.Text)

                Me.ModuleName = .txtMduName.Text
            End With
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sends SVCR, the same command WriteSerialNumber issues after its write; True only for an OK
    ''' reply.
    ''' </summary>
    Public Function SaveConfig() As Boolean Implements IMduable.SaveConfig
        If frmMain.SendCommand("", "SVCR", -1, 3) = "OK" Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function ResetSystem() As Boolean Implements IMduable.ResetSystem
        ' Sends RSTSYS; True only for an OK reply.
        If frmMain.SendCommand("", "RSTSYS", -1, 3) = "OK" Then
            Return True
        Else
            Return False
        End If
    End Function
End Class
