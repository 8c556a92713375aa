' Holds one module's configuration in memory and moves it between the device, the main form's
' controls and back. ReadConfig fetches four hex blocks through frmMain.CropSendCommand and
' decodes them into the properties, and RefreshControl copies those values into frmMain's
' controls. SaveFrmControl copies the controls back, and WriteConfig encodes the same four-block
' layout and sends it. SaveConfig and WriteSerialNumber send "SVCR" after writes. Setters truncate
' strings or range-check numbers, and a rejected value shows a message box and keeps the old value
' rather than throwing.
Imports System.Globalization

Public Class clsMduRC36v2_0
    Implements IMduable

    '// for storing format
    Private ReadOnly f_Cul As New CultureInfo("", True)

    '// IModuleCfg property
    Private m_ModelName As String = ""   '// 16 bytes      ; readonly
    Private m_ModuleName As String = ""  '// 20 bytes      ; read/write
    ''' <summary>
    ''' Starts as "_" until ReadConfig or another caller assigns it, and the setter truncates
    ''' anything longer than 8 characters.
    ''' </summary>
    Private m_ModuleVer As String = "_"
    Private m_SerialNumber As String = "0000"           '// 4 bytes       ; read/write


    '// IRS232, IRS422, IRS485
    Private m_PortCfg As New clsPortCfg         ' // 7 bytes
    '// Packeting control
    Private m_PacketLength As UInteger = 64
    Private m_CharTmOut As Single = 3.5
    Private m_DelimiterCtrl As IMduable.enmDelimiterCtrl = IMduable.enmDelimiterCtrl.NotUse     'Byte
    Private m_DelimiterHex1, m_DelimiterHex2 As Byte
    Private m_StripCharEnable As IMduable.enmEnable   '// 12 bytes

    ''' <summary>
    ''' The destination, serial and PAN values are held as high/low pairs; only the low and high PAN
    ''' ids are range-checked, and HiDesAddr alone is a signed Integer.
    ''' </summary>
    Private m_LowDesAddr As UInteger
    Private m_HiDesAddr As Integer
    Private m_LowSerialXBee As UInteger
    Private m_HiSerialXBee As UInteger
    ''' <summary>
    ''' Starts at 1 because the LowPanID setter rejects 0, so the default already satisfies its own
    ''' 1..65535 check.
    ''' </summary>
    Private m_LowPanID As Integer = 1
    Private m_HiPanID As Integer = 1

    Private m_FirmwareVerXBee As UShort
    Private m_ScanCh As Byte = 1
    ''' <summary>
    ''' Set only by ReadConfig from byte 5 of the port block and read only by RefreshControl;
    ''' WriteConfig takes this byte from the menu item instead.
    ''' </summary>
    Private m_serBufCtrl As Byte = 0
    Private m_WirelessMode As Byte = 0
    ''' <summary>
    ''' Byte order passed to every multi-byte encode and decode in ReadConfig and WriteConfig; the
    ''' constructor overwrites this little-endian default.
    ''' </summary>
    Private gPtcEndian As DATA_ENDIAN = DATA_ENDIAN.__L_ENDIAN

    '/////////////////////////////////////////////////////////////////////////////////////
    Public ReadOnly Property strErrTitle As String
        Get
            ' Object.ToString returns the type's full name, so every setter's error box is titled
            ' with this class's name and the program name.
            Return "Error! " + ToString() + " Class - " + frmMain.ProgramName
        End Get
    End Property

    Public Sub New(ByVal ptcEndian As DATA_ENDIAN)
        gPtcEndian = ptcEndian
    End Sub

    Public Property WirelessMode As Byte Implements IMduable.WirelessMode
        Get
            Return m_WirelessMode
        End Get
        Set(ByVal value As Byte)
            m_WirelessMode = value
        End Set
    End Property
    Public Property ScanCh As Byte Implements IMduable.ScanCh
        Get
            Return m_ScanCh
        End Get
        Set(ByVal value As Byte)
            ' Accepts channels 0 through 14. Anything else, such as 15, shows a box and leaves the
            ' previous channel (default 1) in place, so a caller like ReadConfig continues without
            ' knowing.
            If (value >= 0 And value <= 14) Then
                m_ScanCh = value
            Else
                MessageBox.Show("Error! Property ScanCh : Value Out Of Range = " & value.ToString, strErrTitle, MessageBoxButtons.OK)
            End If

        End Set
    End Property
    Public Property FirmwareVerXBee As UShort Implements IMduable.FirmwareVerXBee
        Get
            Return m_FirmwareVerXBee
        End Get
        Set(ByVal value As UShort)
            m_FirmwareVerXBee = value
        End Set
    End Property
    Public Property LowPanID As UInt32 Implements IMduable.LowPanID
        Get
            Return CUInt(m_LowPanID)
        End Get
        Set(ByVal value As UInt32)
            ' PAN ids arrive as UInt32 but are stored as Integer; the low half must be 1..65535
            ' while the high half (below) may be 0, so LowPanID = 0 is rejected.
            If value >= 1 And value <= 65535 Then
                m_LowPanID = CInt(value)
            Else
                MessageBox.Show("Error! Property LowPanID : Value Out Of Range = " & value.ToString, strErrTitle, MessageBoxButtons.OK)
            End If

        End Set
    End Property
    Public Property HiPanID As UInt32 Implements IMduable.HiPanID
        Get
            Return CUInt(m_HiPanID)
        End Get
        Set(ByVal value As UInt32)
            If value >= 0 And value <= 65535 Then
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
    Public Property HiDesAddr As Integer Implements IMduable.HiDesAddr
        Get
            Return m_HiDesAddr
        End Get
        Set(ByVal value As Integer)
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
    Public Property SerialNumber As String Implements IMduable.SerialNumber
        Get
            Return m_SerialNumber
        End Get
        Set(ByVal value As String)
            ' Longer values are cut to the first four characters, e.g. "12345" becomes "1234"; a
            ' Nothing value throws on .Length because there is no null check.
            If value.Length > 4 Then
                m_SerialNumber = value.Substring(0, 4)
            Else
                m_SerialNumber = value
            End If
        End Set
    End Property
    Public Property ModuleVer As String Implements IMduable.ModuleVer
        Get
            Return m_ModuleVer
        End Get
        Set(ByVal value As String)
            If value.Length > 8 Then
                m_ModuleVer = value.Substring(0, 8)
            Else
                m_ModuleVer = value
            End If
        End Set
    End Property
    Public Property ModelName As String Implements IMduable.ModelName
        Get
            Return m_ModelName
        End Get
        Set(ByVal value As String)
            ' Model name keeps at most 16 characters, matching the 16-character slice ReadConfig
            ' and GetModelName take from the reply.
            If value.Length > 16 Then
                m_ModelName = value.Substring(0, 16)
            Else
                m_ModelName = value
            End If
        End Set
    End Property
    Public Property ModuleName As String Implements IMduable.ModuleName
        Get
            Return m_ModuleName
        End Get
        Set(ByVal value As String)
            ' Module name keeps at most 20 characters, the same width WriteConfig passes to
            ' StrToHex, so a longer name from the text box is silently shortened.
            If value.Length > 20 Then
                m_ModuleName = value.Substring(0, 20)
            Else
                m_ModuleName = value
            End If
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
    Public Property PacketLength As UInteger Implements IMduable.PacketLength
        Get
            Return m_PacketLength
        End Get
        Set(ByVal value As UInteger)
            ' Valid packet lengths are 1 to 64; 0 or 65 is rejected and the previous length
            ' (default 64) stays.
            If (value >= 1 And value <= 64) Then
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
            ' The timeout is a Single checked against 1..100, so 0.5 is rejected while 1.5 is kept
            ' as is.
            If (value >= 1 And value <= 100) Then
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
            ' The range test relies on the enum values running in order from NotUse to
            ' Delimiter1_2; a value outside them, e.g. from a raw device byte, is refused.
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
            ' As with DelimiterCtrl, this depends on Disable and Enable being the lowest and
            ' highest members of enmEnable.
            If value >= IMduable.enmEnable.Disable And value <= IMduable.enmEnable.Enable Then
                m_StripCharEnable = value
            Else
                MessageBox.Show("Error! Property StripCharEnable : Set value Incorrect.", strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property


    '//getconfigure
    Public Function ReadConfig() As Boolean Implements IMduable.ReadConfig
        Dim strTmp As String = ""
        Try
            ' An empty reply aborts with False, but values decoded from earlier blocks stay
            ' assigned, so a failed read can leave the object half-updated.
            strTmp = frmMain.CropSendCommand("R", "00000034", 128)   'get model , version  , name
            If strTmp = "" Then
                Return False
            End If

            ' Offsets within the first reply: model at 0 (16), version at 16 (8), serial at 24
            ' (4), name at 32 (20); offsets 28 to 31 are not read.
            ModelName = HexSubStr(strTmp, 0, 16)
            ModuleVer = HexSubStr(strTmp, 16, 8)
            SerialNumber = HexSubStr(strTmp, 24, 4)
            ModuleName = HexSubStr(strTmp, 32, 20)
            '// --------------------------
            strTmp = frmMain.CropSendCommand("R", "00340008", 128) ' serial port cfg
            If strTmp = "" Then
                Return False
            End If
            With PortCfg
                .BaudRate = HexSubByte(strTmp, 0, 1)
                .DataBit = HexSubByte(strTmp, 1, 1)
                .Parity = HexSubByte(strTmp, 2, 1)
                .StopBit = HexSubByte(strTmp, 3, 1)
                .TypCon = HexSubByte(strTmp, 4, 1)
                ' The buffer-control byte goes into this class's field rather than PortCfg;
                ' RefreshControl turns it into the tsmiserbufCtrl check state.
                m_serBufCtrl = HexSubByte(strTmp, 5, 1)
                .SerTimmingMode = HexSubByte(strTmp, 6, 1)
                .NH = HexSubByte(strTmp, 7, 1)
            End With

            '// --------------------------
            strTmp = frmMain.CropSendCommand("R", "003C000C", 128)
            If strTmp = "" Then
                Return False
            End If
            ' These assignments go through the validating setters, so a device value out of range,
            ' e.g. a packet length of 0, pops a box, keeps the old value and ReadConfig still
            ' returns True.
            PacketLength = HexSubUInt(strTmp, 0, 4, gPtcEndian)
            CharTmOut = HexSubSng(strTmp, 4, 4, gPtcEndian)
            DelimiterCtrl = HexSubByte(strTmp, 8, 1)
            DelimiterHex1 = HexSubByte(strTmp, 9, 1)
            DelimiterHex2 = HexSubByte(strTmp, 10, 1)
            StripCharEnable = HexSubByte(strTmp, 11, 1)
            '// ----------------------
            strTmp = frmMain.CropSendCommand("R", "0048001C", 128)
            If strTmp = "" Then
                Return False
            End If
            ' This block is decoded at offsets 0 to 27: six 4-byte values, one 2-byte firmware
            ' value and two single bytes, all in gPtcEndian order except the bytes.
            LowDesAddr = HexSubUInt(strTmp, 0, 4, gPtcEndian)
            HiDesAddr = HexSubUInt(strTmp, 4, 4, gPtcEndian)
            LowSerialXBee = HexSubUInt(strTmp, 8, 4, gPtcEndian)
            HiSerialXBee = HexSubUInt(strTmp, 12, 4, gPtcEndian)
            LowPanID = HexSubUInt(strTmp, 16, 4, gPtcEndian)
            HiPanID = HexSubUInt(strTmp, 20, 4, gPtcEndian)
            FirmwareVerXBee = HexSubUShort(strTmp, 24, 2, gPtcEndian)
            ScanCh = HexSubByte(strTmp, 26, 1)
            WirelessMode = HexSubByte(strTmp, 27, 1)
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
            Dim tmpModuleType As IMduable.enmMduType
            ' The firmware value is turned to hex text and only its first two characters matter.
            ' Text starting "23" gives Router, while "21" or any other prefix, including a
            ' firmware of 0, falls back to Coordinator.
            Dim tmpFirmwareVerXBee As String = Func.UShortToHex(FirmwareVerXBee)
            If tmpFirmwareVerXBee.StartsWith("21") = True Then
                tmpModuleType = IMduable.enmMduType.Coordinator
            ElseIf tmpFirmwareVerXBee.StartsWith("23") Then
                tmpModuleType = IMduable.enmMduType.Router
            Else
                tmpModuleType = IMduable.enmMduType.Coordinator
            End If
            Return tmpModuleType
        End Get
    End Property

    '//writeconfigure
    Public Function WriteConfig() As Boolean Implements IMduable.WriteConfig

        Try
            Dim strTmp As String = String.Empty
            ' Only the module name is written from the first region; model, version and serial are
            ' not sent here, and the serial has its own WriteSerialNumber path.
            strTmp = StrToHex(ModuleName, 20)
            ' Each block must return exactly "OK"; the first block that doesn't ends the method
            ' with False, and the blocks after it are not sent.
            If frmMain.CropSendCommand("W", "00200014" & strTmp, 128) <> "OK" Then
                Return False
            End If

            With PortCfg
                strTmp = BytToHex(.BaudRate)
                strTmp = strTmp & BytToHex(.DataBit)
                strTmp = strTmp & BytToHex(.Parity)
                strTmp = strTmp & BytToHex(.StopBit)
                strTmp = strTmp & BytToHex(.TypCon)
                ' The buffer-control byte comes from the live menu check state, not m_serBufCtrl,
                ' so a change made in the menu is written even though the field itself was never
                ' updated.
                If frmMain.tsmiserbufCtrl.Checked = True Then
                    strTmp = strTmp & "01"
                Else
                    strTmp = strTmp & "00"
                End If


                ' Timing mode is forced to _CHAR_TMO before encoding, replacing whatever
                ' ReadConfig decoded, and the change persists on the shared PortCfg object.
                .SerTimmingMode = clsPortCfg.enmSerMode._CHAR_TMO
                strTmp = strTmp & BytToHex(.SerTimmingMode)
                strTmp = strTmp & BytToHex(.NH)
            End With

            If frmMain.CropSendCommand("W", "00340008" & strTmp, 128) <> "OK" Then
                Return False
            End If

            '// ---------------
            strTmp = UIntToHex(PacketLength, gPtcEndian)
            strTmp = strTmp & SngToHex(CharTmOut, gPtcEndian)
            strTmp = strTmp & BytToHex(CByte(DelimiterCtrl))
            strTmp = strTmp & BytToHex(DelimiterHex1)
            strTmp = strTmp & BytToHex(DelimiterHex2)
            strTmp = strTmp & BytToHex(CByte(StripCharEnable))
            If frmMain.CropSendCommand("W", "003C000C" & strTmp, 128) <> "OK" Then
                Return False
            End If

            '// ---------------
            strTmp = UIntToHex(LowDesAddr, gPtcEndian)
            strTmp = strTmp & UIntToHex(HiDesAddr, gPtcEndian)
            strTmp = strTmp & UIntToHex(LowSerialXBee, gPtcEndian)
            strTmp = strTmp & UIntToHex(HiSerialXBee, gPtcEndian)
            strTmp = strTmp & UIntToHex(LowPanID, gPtcEndian)
            strTmp = strTmp & UIntToHex(HiPanID, gPtcEndian)
            strTmp = strTmp & UShortToHex(FirmwareVerXBee, gPtcEndian)
            strTmp = strTmp & BytToHex(ScanCh)
            strTmp = strTmp & BytToHex(WirelessMode)
            If frmMain.CropSendCommand("W", "0048001C" & strTmp, 128) <> "OK" Then
                Return False
            End If

            Return True
        Catch ex As Exception
            ' Unlike ReadConfig, any exception here is swallowed without a message and reported
            ' only as False.
            Return False
        End Try
    End Function

    '//saveserial
    Public Function WriteSerialNumber(ByVal NewSerialNumber As String) As Boolean Implements IMduable.WriteSerialNumber
        Dim strTmp As String = ""
        ' Uses SendCommand rather than CropSendCommand. There is no Try here, so a send exception
        ' reaches the caller. m_SerialNumber is not updated to the new value.
        strTmp = StrToHex(NewSerialNumber, 4)
        If frmMain.SendCommand("W", "00180004" & strTmp, -1, 3) <> "OK" Then
            Return False
        End If
        ' The "SVCR" command is sent only after the serial write returns "OK", the same command
        ' SaveConfig sends on its own.
        If frmMain.SendCommand("", "SVCR", -1, 3) <> "OK" Then
            Return False
        End If
        Return True
    End Function

    '//getmodel
    Public Function GetModelName() As String Implements IMduable.GetModelName
        Try
            ' Requests only the model slice, and both an empty reply and any exception return "",
            ' so callers cannot tell a failed read from a blank model.
            Dim strTmp As String = frmMain.SendCommand("R", "00000010", -1, 3)
            If strTmp = "" Then
                Return ""
            End If
            Return HexSubStr(strTmp, 0, 16)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    '//getversion
    Public Function GetModuleVersion() As String Implements IMduable.GetModuleVersion
        Try
            ' Returns the 8-character version on its own, with the same "" result for both failure
            ' and exception.
            Dim strTmp As String = frmMain.SendCommand("R", "00100008", -1, 3)
            If strTmp = "" Then
                Return ""
            End If
            Return HexSubStr(strTmp, 0, 8)
        Catch ex As Exception
            Return ""
        End Try
    End Function
    '[refreshcontrol]
    Public Sub RefreshControl() Implements IMduable.RefreshControl
        With m_PortCfg
            ' Stored bytes are used directly as combo indexes, so item order in each combo must
            ' match the device encoding; an index past the item count throws here, outside any
            ' Try.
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
            ' Assigning NumericUpDown.Value outside the control's Minimum/Maximum throws
            ' ArgumentOutOfRangeException, so each control's limits must cover the values
            ' ReadConfig can store.
            .nudPakLen.Value = PacketLength
            .nudChrTmout.Value = CharTmOut
            .nudDlmHex1.Value = DelimiterHex1
            .nudDlmHex2.Value = DelimiterHex2
            .cmbStripChar.SelectedIndex = StripCharEnable

            ' Enabling delimiters takes two radio buttons: radDlmEn plus either radDlm1 or
            ' radDlm12, matching the checks SaveFrmControl reads back.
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
            ' The channel is used as an index here but read back through conv_to_ch on the combo
            ' text in SaveFrmControl, so index and text must map to the same channel.
            .cmbScanCh.SelectedIndex = CByte(ScanCh)

            .lblModel.Text = ModelName
            .txtMduName.Text = ModuleName
            .txtMduName.Enabled = True
            .gpbPackCtrl.Enabled = True
            .gpbSerial.Enabled = True
            .pnlNetwork.Enabled = True

            ' The serial-type item ends up visible and enabled; the interim False has no lasting
            ' effect.
            .tsmiSerialType.Enabled = False
            .tsmiSerialType.Visible = True
            .tsmiSerialType.Enabled = True

            .tsmiRouterNumber.Visible = True
            .tsmiRouterNumber.Enabled = True

            .pnlMode.Visible = False


        End With

    End Sub


    '//savefromcontrol
    Private Function SaveFrmControl() As Boolean Implements IMduable.SaveFrmControl
        Try
            With m_PortCfg
                ' An unselected combo gives SelectedIndex -1, which CByte cannot convert, so the
                ' exception lands in the Catch and the method returns False with earlier fields
                ' already changed.
                .BaudRate = CByte(frmMain.cmbBaudRate.SelectedIndex)
                .DataBit = CByte(frmMain.cmbDataBit.SelectedIndex)
                .Parity = CByte(frmMain.cmbParity.SelectedIndex)
                .StopBit = CByte(frmMain.cmbStopBit.SelectedIndex)
            End With

            With frmMain
                'white SerialConfig
                PacketLength = CUInt(.nudPakLen.Value)
                CharTmOut = .nudChrTmout.Value
                DelimiterHex1 = CByte(.nudDlmHex1.Value)
                DelimiterHex2 = CByte(.nudDlmHex2.Value)
                StripCharEnable = CByte(.cmbStripChar.SelectedIndex)

                ' If neither delimiter radio, or radDlmEn without a sub-option, is checked,
                ' DelimiterCtrl keeps its previous value.
                If .radDlmDis.Checked Then
                    DelimiterCtrl = IMduable.enmDelimiterCtrl.NotUse
                ElseIf .radDlmEn.Checked Then
                    If .radDlm1.Checked Then
                        DelimiterCtrl = IMduable.enmDelimiterCtrl.Delimiter1
                    End If
                    If .radDlm12.Checked Then
                        DelimiterCtrl = IMduable.enmDelimiterCtrl.Delimiter1_2
                    End If
                End If

                HiDesAddr = CInt(.nudHiDesAddr.Value)
                LowDesAddr = CUInt(.nudLowDesAddr.Value)
                HiSerialXBee = CUInt(.nudHiSerialXBee.Value)
                LowSerialXBee = CUInt(.nudLowSerialXBee.Value)
                HiPanID = CUInt(.nudHiPanID.Value)
                LowPanID = CUInt(.nudLowPanID.Value)
                FirmwareVerXBee = CUShort(.nudFirmwareVerXBee.Value)
                ScanCh = CByte(.conv_to_ch(.cmbScanCh.Text))
                ' The text box value is shortened to 20 characters by the ModuleName setter before
                ' WriteConfig encodes it.
                ModuleName = .txtMduName.Text
            End With

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    'savepara
    Public Function SaveConfig() As Boolean Implements IMduable.SaveConfig
        ' Only sends "SVCR", so the values to keep must already have been sent by WriteConfig.
        If frmMain.SendCommand("", "SVCR", -1, 3) <> "OK" Then
            Return False
        End If
        Return True
    End Function
    '[resetparameter]
    Public Function ResetSystem() As Boolean Implements IMduable.ResetSystem
        ' Sends "RSTSYS" and reports success only on an exact "OK" reply.
        If frmMain.SendCommand("", "RSTSYS", -1, 3) <> "OK" Then
            Return False
        End If
        Return True
    End Function

End Class
