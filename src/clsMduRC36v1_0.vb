''' <summary>
''' Class of Device RC36 version 1.0
''' </summary>
''' <remarks></remarks>
Public Class clsMduRC36v1_0
    Implements IMduable

    Private ReadOnly f_Cul As New Globalization.CultureInfo("", True)

    ''' <summary>
    ''' Error message title
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property strErrTitle() As String
        Get
            ' Me.ToString is not overridden in this class, so the title carries the class's type
            ' name. Every range-check message box in the setters below uses this text as its
            ' caption.
            Return "Error! " & Me.ToString & " Class - " & frmMain.ProgramName
        End Get
    End Property

    ''' <summary>
    ''' Backing fields for the interface properties. Their initial values (empty names, version "_",
    ''' serial "0000", packet length 64, 3.5 timeout, PAN IDs 1, channel 1) stand until ReadConfig
    ''' fills them from the device or SaveFrmControl fills them from the form. WriteConfig and
    ''' RefreshControl only read them.
    ''' </summary>
    Private m_ModelName As String = ""
    Private m_ModuleName As String = ""
    Private m_ModuleVer As String = "_"
    Private m_SerialNumber As String = "0000"
    Private m_PortCfg As New clsPortCfg
    Private m_PacketLength As UInt32 = 64
    Private m_CharTmOut As Single = 3.5
    Private m_DelimiterCtrl As IMduable.enmDelimiterCtrl = IMduable.enmDelimiterCtrl.NotUse
    Private m_DelimiterHex1 As Byte
    Private m_DelimiterHex2 As Byte
    Private m_StripCharEnable As IMduable.enmEnable
    Private m_LowDesAddr As UInteger
    ''' <summary>
    ''' The high destination address and both PAN ID fields are signed Integer while their
    ''' neighbours are unsigned. The PAN ID properties expose UInt32 and convert on every get and
    ''' set, which stays in range because their setters cap values at 65535.
    ''' </summary>
    Private m_HiDesAddr As Integer
    Private m_LowSerialXBee As UInteger
    Private m_HiSerialXBee As UInteger
    Private m_LowPanID As Integer = 1
    Private m_HiPanID As Integer = 1
    Private m_FirmwareVerXBee As UInt16
    Private m_ScanCh As Byte = 1
    ''' <summary>
    ''' No property exposes this flag. ReadConfig stores byte 5 of the port block here and
    ''' RefreshControl copies it to the menu check, while WriteConfig takes the outgoing value from
    ''' that menu item rather than from this field.
    ''' </summary>
    Private m_serBufCtrl As Byte = 0
    Private m_WirelessMode As Byte = 0

    ''' <summary>
    ''' Defaults to little-endian, but the class's only constructor always overwrites it with the
    ''' caller's choice.
    ''' </summary>
    Private gPtcEndian As Func.DATA_ENDIAN = Func.DATA_ENDIAN.__L_ENDIAN


    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' <param name="ptcEndian">Data transmit in Little-Endian or Big-Endian-.. Specify by constanst Func.eDATAENDIAN </param>
    ''' <remarks></remarks>
    Public Sub New(ByVal ptcEndian As Func.DATA_ENDIAN)
        gPtcEndian = ptcEndian
    End Sub


#Region "Function and properties of Modulable interface"
    ''' <summary>
    ''' Connect Mode Communication for Serial Hardware
    ''' </summary>
    ''' <remarks></remarks>
    Public Property WirelessMode() As Byte Implements IMduable.WirelessMode
        Get
            Return m_WirelessMode
        End Get
        Set(ByVal value As Byte)
            m_WirelessMode = value
        End Set
    End Property
    ''' <summary>
    ''' Scan Channel
    ''' </summary>
    ''' <remarks></remarks>
    Public Property ScanCh() As Byte Implements IMduable.ScanCh
        Get
            Return m_ScanCh
        End Get
        Set(ByVal value As Byte)
            ' A Byte can't be negative, so the effective test is value <= 12; for example 13 shows
            ' the message box and ScanCh keeps its previous value. Like every validating setter
            ' here, a rejected value never throws, so a caller can't tell from the assignment
            ' alone that it was ignored.
            If value >= 0 And value <= 12 Then
                m_ScanCh = value
            Else
                MessageBox.Show( _
                   "Error! Property ScanCh : Value Out Of Range = " & value.ToString, _
                    strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property
    ''' <summary>
    ''' XBee Fimware Version
    ''' </summary>
    ''' <remarks></remarks>
    Public Property FirmwareVerXBee() As UInt16 Implements IMduable.FirmwareVerXBee
        Get
            Return m_FirmwareVerXBee
        End Get
        Set(ByVal value As UInt16)
            m_FirmwareVerXBee = value
        End Set
    End Property
    ''' <summary>
    ''' The Low ID of PanID-- PanID : JoinPortID + HiJoinPortID
    ''' </summary>
    ''' <remarks></remarks>
    Public Property LowPanID() As UInt32 Implements IMduable.LowPanID
        Get
            Return (m_LowPanID)
        End Get
        Set(ByVal value As UInt32)
            ' Unlike HiPanID, which accepts 0, the low part must be at least 1. Both 0 and 70000
            ' are refused with a message and the stored value is left as it was.
            If value >= 1 And value <= 65535 Then
                m_LowPanID = value
            Else
                MessageBox.Show( _
                   "Error! Property LowPanID : Value Out Of Range = " & value.ToString, _
                    strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property
    ''' <summary>
    ''' The Hight ID of PanID-- PanID : HiJoinPortID + HiJoinPortID
    ''' </summary>
    ''' <remarks></remarks>
    Public Property HiPanID() As UInt32 Implements IMduable.HiPanID
        Get
            Return (m_HiPanID)
        End Get
        Set(ByVal value As UInt32)
            If value >= 0 And value <= 65535 Then
                m_HiPanID = value
            Else
                MessageBox.Show( _
                   "Error! Property HiPanID : Value Out Of Range = " & value.ToString, _
                    strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Low Dest Addr 32Bit  
    ''' XBee Low Dest Addr 32-bit = Low ID DestAddr
    ''' </summary>
    ''' <remarks></remarks>
    Public Property LowDesAddr() As UInt32 Implements IMduable.LowDesAddr
        Get
            Return m_LowDesAddr
        End Get
        Set(ByVal value As UInt32)
            m_LowDesAddr = value
        End Set
    End Property
    ''' <summary>
    ''' Hight Dest Addr 32Bit
    ''' XBee Hight Dest Addr 32-bit = Hight ID DestAddr
    ''' </summary>
    ''' <remarks></remarks>
    Public Property HiDesAddr() As Integer Implements IMduable.HiDesAddr
        Get
            Return m_HiDesAddr
        End Get
        Set(ByVal value As Integer)
            m_HiDesAddr = value
        End Set
    End Property

    ''' <summary>
    ''' XBee Low Serial 32-bit (BroadCast for Coordinator)
    ''' </summary>
    ''' <remarks></remarks>
    Public Property LowSerialXBee() As UInt32 Implements IMduable.LowSerialXBee
        Get
            Return m_LowSerialXBee
        End Get
        Set(ByVal value As UInt32)
            m_LowSerialXBee = value
        End Set
    End Property

    ''' <summary>
    ''' XBee High Serial 32-bit (BroadCast for Coordinator)
    ''' </summary>
    ''' <remarks></remarks>
    Public Property HiSerialXBee() As UInt32 Implements IMduable.HiSerialXBee
        Get
            Return m_HiSerialXBee
        End Get
        Set(ByVal value As UInt32)
            m_HiSerialXBee = value
        End Set
    End Property

    ''' <summary>
    ''' Serial Number
    ''' </summary>
    ''' <remarks></remarks>
    Public Property SerialNumber() As String Implements IMduable.SerialNumber
        Get
            Return m_SerialNumber
        End Get
        Set(ByVal value As String)
            ' Truncates to 4 characters, the width of the serial number slot at byte offset 24
            ' that ReadConfig parses and WriteSerialNumber sends; "123456" becomes "1234". A
            ' Nothing value throws at .Length.
            If value.Length > 4 Then
                m_SerialNumber = value.Substring(0, 4)
            Else
                m_SerialNumber = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Module Version
    ''' </summary>
    ''' <remarks></remarks>
    Public Property ModuleVer() As String Implements IMduable.ModuleVer
        Get
            Return m_ModuleVer
        End Get
        Set(ByVal value As String)
            ' Same truncation rule with 8 characters, the width of the version slot at offsets 16
            ' to 23.
            If value.Length > 8 Then
                m_ModuleVer = value.Substring(0, 8)
            Else
                m_ModuleVer = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Model Name
    ''' </summary>
    ''' <remarks></remarks>
    Public Property ModelName() As String Implements IMduable.ModelName
        Get
            Return m_ModelName
        End Get
        Set(ByVal value As String)
            ' Cut to 16 characters to fit the model-name slot at offsets 0 to 15.
            If value.Length > 16 Then
                m_ModelName = value.Substring(0, 16)
            Else
                m_ModelName = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Module Name
    ''' </summary>
    ''' <remarks></remarks>
    Public Property ModuleName() As String Implements IMduable.ModuleName
        Get
            Return m_ModuleName
        End Get
        Set(ByVal value As String)
            ' Cut to 20 characters, the length WriteConfig passes to StrToHex and the slot
            ' ReadConfig reads at offset 32.
            If value.Length > 20 Then
                m_ModuleName = value.Substring(0, 20)
            Else
                m_ModuleName = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Serial Parameter
    ''' </summary>
    ''' <remarks></remarks>
    Public Property PortCfg() As clsPortCfg Implements IMduable.PortCfg
        Get
            Return m_PortCfg
        End Get
        Set(ByVal value As clsPortCfg)
            m_PortCfg = value
        End Set
    End Property

    ''' <summary>
    ''' Packet maxsize : 1-64
    ''' </summary>
    ''' <remarks></remarks>
    Public Property PacketLength() As UInt32 Implements IMduable.PacketLength
        Get
            Return m_PacketLength
        End Get
        Set(ByVal value As UInt32)
            ' Accepts 1 to 64. A device value of 0 or above 64 read by ReadConfig raises a message
            ' box and leaves the previous length.
            If value >= 1 And value <= 64 Then
                m_PacketLength = value
            Else
                MessageBox.Show( _
                   "Error! Property PacketLength : Value Out Of Range = " & value.ToString, _
                    strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Character Timeout : sec
    ''' </summary>
    ''' <remarks></remarks>
    Public Property CharTmOut() As Single Implements IMduable.CharTmOut
        Get
            Return m_CharTmOut
        End Get
        Set(ByVal value As Single)
            ' Accepts 1 to 100, so the 3.5 default passes while a value such as 0.5 is refused.
            If value >= 1 And value <= 100 Then
                m_CharTmOut = value
            Else
                MessageBox.Show( _
                   "Error! Property CharTmOut : Value Out Of Range = " & value.ToString, _
                    strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Controling Delimeter
    ''' </summary>
    ''' <remarks></remarks>
    Public Property DelimiterCtrl() As IMduable.enmDelimiterCtrl Implements IMduable.DelimiterCtrl
        Get
            Return m_DelimiterCtrl
        End Get
        Set(ByVal value As IMduable.enmDelimiterCtrl)
            ' The check is numeric against the NotUse and Delimiter1_2 members. A raw byte that
            ' ReadConfig converts to this enum is accepted only when it lies between those two
            ' members' values.
            If value >= IMduable.enmDelimiterCtrl.NotUse _
            And value <= IMduable.enmDelimiterCtrl.Delimiter1_2 Then
                m_DelimiterCtrl = value
            Else
                MessageBox.Show( _
                   "Error! Property DelimiterCtrl : Set value Incorrect.", _
                    strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    ''' <summary>
    ''' 1st Delimeter Hex Code
    ''' </summary>
    ''' <remarks></remarks>
    Public Property DelimiterHex1() As Byte Implements IMduable.DelimiterHex1
        Get
            Return m_DelimiterHex1
        End Get
        Set(ByVal value As Byte)
            If value >= 0 And value <= 255 Then
                m_DelimiterHex1 = value
            Else
                MessageBox.Show( _
                   "Error! Property DelimiterHex1 : Value Out Of Range = " & value.ToString, _
                    strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    ''' <summary>
    ''' 2nd Delimeter Hex Code
    ''' </summary>
    ''' <remarks></remarks>
    Public Property DelimiterHex2() As Byte Implements IMduable.DelimiterHex2
        Get
            Return m_DelimiterHex2
        End Get
        Set(ByVal value As Byte)
            If value >= 0 And value <= 255 Then
                m_DelimiterHex2 = value
            Else
                MessageBox.Show( _
                   "Error! Property DelimiterHex2 : Value Out Of Range = " & value.ToString, _
                    strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    ''' <summary>
    ''' StripChar Enable/Disable
    ''' </summary>
    ''' <remarks></remarks>
    Public Property StripCharEnable() As IMduable.enmEnable Implements IMduable.StripCharEnable
        Get
            Return m_StripCharEnable
        End Get
        Set(ByVal value As IMduable.enmEnable)
            ' Bounded numerically by the Disable and Enable members, the same way as
            ' DelimiterCtrl.
            If value >= IMduable.enmEnable.Disable And value <= IMduable.enmEnable.Enable Then
                m_StripCharEnable = value
            Else
                MessageBox.Show( _
                   "Error! Property StripCharEnable : Set value Incorrect.", _
                    strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    ''' <summary>
    ''' ReadConfig              : Read whole parameters from the module .....
    '''                          ModelName, ModuleName, SerialNumber, ModuleVer, .......
    ''' </summary>
    ''' <returns>True or False on execute.</returns>
    ''' <remarks></remarks>
    Public Function ReadConfig() As Boolean Implements IMduable.ReadConfig
        ' Reads the configuration as four blocks. In each eight-hex-digit argument, the first four
        ' digits match the block's starting byte offset and the last four its length: 0x0000/0x34
        ' covers bytes 0 to 51, 0x0034/0x08 bytes 52 to 59, 0x003C/0x0C bytes 60 to 71 and
        ' 0x0048/0x1C bytes 72 to 99. Offsets inside each reply restart at 0.
        Dim strHexCmd As String = ""
        Try
            '------------------------------------
            strHexCmd = frmMain.CropSendCommand("R", "00000034", 128)
            ' An empty reply ends the read with False. Properties assigned from earlier blocks
            ' keep their new values, so a failure in a later block leaves the object partly
            ' updated.
            If strHexCmd = "" Then Return False
            ' Model name comes from bytes 0 to 15, version from 16 to 23, serial from 24 to 27 and
            ' module name from 32 to 51. Bytes 28 to 31 are not read. Each value goes through its
            ' setter, whose truncation length equals these widths.
            Me.ModelName = Func.HexSubStr(strHexCmd, 0, 16)
            Me.ModuleVer = Func.HexSubStr(strHexCmd, 16, 8)
            Me.SerialNumber = Func.HexSubStr(strHexCmd, 24, 4)
            Me.ModuleName = Func.HexSubStr(strHexCmd, 32, 20)
            '------------------------------------
            strHexCmd = frmMain.CropSendCommand("R", "00340008", 128)
            If strHexCmd = "" Then Return False
            With Me.PortCfg
                .BaudRate = Func.HexSubByte(strHexCmd, 0, 1)
                .DataBit = Func.HexSubByte(strHexCmd, 1, 1)
                .Parity = Func.HexSubByte(strHexCmd, 2, 1)
                .StopBit = Func.HexSubByte(strHexCmd, 3, 1)
            End With
            ' Byte 4 of this block is skipped. Byte 5 is stored straight into the field without
            ' any check, unlike the values that pass through property setters.
            m_serBufCtrl = Func.HexSubByte(strHexCmd, 5, 1)
            ''----------------------------------
            strHexCmd = frmMain.CropSendCommand("R", "003C000C", 128)
            If strHexCmd = "" Then Return False
            ' These values go through the validating setters. An out-of-range value from the
            ' device pops a message box and keeps the old value, and ReadConfig still carries on
            ' and returns True.
            Me.PacketLength = Func.HexSubUInt(strHexCmd, 0, 4)
            Me.CharTmOut = Func.HexSubSng(strHexCmd, 4, 4)
            Me.DelimiterCtrl = Func.HexSubByte(strHexCmd, 8, 1)
            Me.DelimiterHex1 = Func.HexSubByte(strHexCmd, 9, 1)
            Me.DelimiterHex2 = Func.HexSubByte(strHexCmd, 10, 1)
            Me.StripCharEnable = Func.HexSubByte(strHexCmd, 11, 1)
            ''----------------------------------
            strHexCmd = frmMain.CropSendCommand("R", "0048001C", 128)
            If strHexCmd = "" Then Return False
            Me.LowDesAddr = Func.HexSubUInt(strHexCmd, 0, 4)
            ' In the XBee block, four 4-byte values sit at offsets 0, 4, 8 and 12, the PAN ID
            ' halves at 16 and 20, a 2-byte firmware version at 24 and the scan channel at 26.
            ' That is 27 bytes of the 28 requested.
            Me.HiDesAddr = Func.HexSubInt(strHexCmd, 4, 4)
            Me.LowSerialXBee = Func.HexSubUInt(strHexCmd, 8, 4)
            Me.HiSerialXBee = Func.HexSubUInt(strHexCmd, 12, 4)
            Me.LowPanID = Func.HexSubInt(strHexCmd, 16, 4)
            Me.HiPanID = Func.HexSubInt(strHexCmd, 20, 4)
            Me.FirmwareVerXBee = Func.HexSubUShort(strHexCmd, 24, 2)
            Me.ScanCh = Func.HexSubByte(strHexCmd, 26, 1)
            ''----------------------------------
            Return True
        Catch ex As Exception When Err.Number = 57
            ' Err.Number is set from the caught exception, and 57 is the Visual Basic device I/O
            ' error, reported here as a connection failure. Any other exception shows its full
            ' text. Both paths return False with any earlier assignments kept.
            MessageBox.Show( _
                "Error! Func ReadModuleConfig : Error Connection.", _
                "Error! - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Catch ex As Exception
            MessageBox.Show( _
                "Error! Func ReadModuleConfig : " & ex.ToString, _
                "Error! - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Type Coordinator(Master) or Router(Slave) XBee
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property ModuleType() As IMduable.enmMduType Implements IMduable.ModuleType
        Get
            Dim mduType As IMduable.enmMduType
            ' The type comes only from FirmwareVerXBee's hex text. Text starting "21" gives
            ' Coordinator and text starting "23" gives Router. Anything else also gives
            ' Coordinator: for example, "23A7" yields Router and "10A7" yields Coordinator.
            Dim strFWVerXBee As String = Func.UShortToHex(FirmwareVerXBee)
            If strFWVerXBee.StartsWith("21") Then
                mduType = IMduable.enmMduType.Coordinator
            ElseIf strFWVerXBee.StartsWith("23") Then
                mduType = IMduable.enmMduType.Router
            Else
                mduType = IMduable.enmMduType.Coordinator
            End If
            Return mduType
        End Get
    End Property
    ''' <summary>
    ''' WriteConfig             : Setting feature's info according to user requirement..... 
    ''' </summary>
    ''' <returns>True or False On Execute.</returns>
    ''' <remarks></remarks>
    Public Function WriteConfig() As Boolean Implements IMduable.WriteConfig
        ' Sends four blocks in order, and each must get the exact reply "OK". The first failure
        ' returns False, with earlier blocks already written on the device and not undone. It
        ' sends whatever the properties hold, so form edits reach the device only after
        ' SaveFrmControl has copied them in. Any exception returns False without a message, unlike
        ' ReadConfig, and nothing here sends SVCR.
        Try
            '______Cmd 1: ModuleName_____________________________________
            Dim Params As String = ""
            Dim strHexCmd As String = ""
            '---------------------------------------------------
            Params = Func.StrToHex(ModuleName, 20)
            '------------------------------------------------
            strHexCmd = frmMain.CropSendCommand("W", "00200014" & Params, 128)
            If Not strHexCmd = "OK" Then
                Return False
            End If
            '-------------------------------------------------
            With PortCfg
                Params = Func.BytToHex(.BaudRate)
                Params = Params & Func.BytToHex(.DataBit)
                Params = Params & Func.BytToHex(.Parity)
                Params = Params & Func.BytToHex(.StopBit)
            End With
            ' Bytes 4, 6 and 7 of the 8-byte port block are sent as zero. Byte 5, the one
            ' ReadConfig stores in m_serBufCtrl, is taken from the menu item's checked state
            ' rather than from that field.
            Params = Params & "00"
            If frmMain.tsmiserbufCtrl.Checked = True Then
                Params = Params & "01"
            Else
                Params = Params & "00"
            End If
            Params = Params & "00"
            Params = Params & "00"
            '--------------Port Configuration-------------------
            strHexCmd = frmMain.CropSendCommand("W", "00340008" & Params, 128)
            If Not strHexCmd = "OK" Then
                Return False
            End If
            '---------------------------------------------------
            Params = Func.UIntToHex(Me.PacketLength)
            Params = Params & Func.SngToHex(Me.CharTmOut)
            Params = Params & Func.BytToHex(Me.DelimiterCtrl)
            Params = Params & Func.BytToHex(Me.DelimiterHex1)
            Params = Params & Func.BytToHex(Me.DelimiterHex2)
            Params = Params & Func.BytToHex(Me.StripCharEnable)
            '------------------------------------------------
            strHexCmd = frmMain.CropSendCommand("W", "003C000C" & Params, 128)
            If Not strHexCmd = "OK" Then
                Return False
            End If
            ''_______________Cmd 2 : Communication Data_____________________________
            ''---------------------------------------------------
            Params = Func.UIntToHex(Me.LowDesAddr)
            Params = Params & Func.IntToHex(Me.HiDesAddr)
            Params = Params & Func.UIntToHex(Me.LowSerialXBee)
            Params = Params & Func.UIntToHex(Me.HiSerialXBee)
            Params = Params & Func.IntToHex(Me.LowPanID)
            Params = Params & Func.IntToHex(Me.HiPanID)
            Params = Params & Func.UShortToHex(Me.FirmwareVerXBee)
            Params = Params & Func.BytToHex(Me.ScanCh)
            '--------------XBee Configuration-------------------
            strHexCmd = frmMain.CropSendCommand("W", "0048001B" & Params, 128)
            If Not strHexCmd = "OK" Then
                Return False
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' WriteSerialNumber : Written new's Serial Number in the module  .....
    ''' </summary>
    ''' <param name="NewSerialNumber">Input Number to write.</param>
    ''' <returns>True or False on Execute</returns>
    ''' <remarks></remarks>
    Public Function WriteSerialNumber(ByVal NewSerialNumber As String) As Boolean Implements IMduable.WriteSerialNumber

        Dim Params As String = ""
        Dim strReadBack As String = ""
        ' Writes the 4-byte serial at offset 0x18 (24), the slot ReadConfig reads it from, using
        ' SendCommand rather than CropSendCommand. The stored SerialNumber property is not
        ' changed.
        Params = Func.StrToHex(NewSerialNumber, 4)
        strReadBack = frmMain.SendCommand("W", "00180004" & Params, -1, 3)
        ' "SVCR" is sent only after the write answers "OK", and True needs both replies to be
        ' "OK". There is no Try block, so exceptions from SendCommand reach the caller.
        If strReadBack <> "OK" Then
            Return False
        Else
            strReadBack = frmMain.SendCommand("", "SVCR", -1, 3)
            If strReadBack = "OK" Then
                Return True
            Else
                Return False
            End If
        End If
    End Function

    ''' <summary>
    ''' Get Module Name  .....
    ''' </summary>
    ''' <returns>Module Name of connected module</returns>
    ''' <remarks></remarks>
    Public Function GetModelName() As String Implements IMduable.GetModelName
        Try
            Dim strReadBack As String = ""
            ' Reads only the 16-byte model-name slot and does not touch m_ModelName. An empty
            ' reply and any exception both return "", so a caller can't tell a timeout from an
            ' empty name.
            strReadBack = frmMain.SendCommand("R", "00000010", -1, 3) ' Get Model Name .....
            If strReadBack = "" Then Return ""
            Return Func.HexSubStr(strReadBack, 0, 16)
        Catch ex As Exception
            Return "" ' Request Time Out .....
        End Try
    End Function

    ''' <summary>
    ''' Get Module Version  .....
    ''' </summary>
    ''' <returns>The String of Model Version .....</returns>
    ''' <remarks></remarks>
    Public Function GetModuleVersion() As String Implements IMduable.GetModuleVersion
        Try
            Dim strReadBack As String = ""
            ' Same pattern for the 8-byte version slot at offset 0x10 (16). The result is not
            ' stored in ModuleVer.
            strReadBack = frmMain.SendCommand("R", "00100008", -1, 3) ' Get Version .....
            If strReadBack = "" Then Return ""
            Return Func.HexSubStr(strReadBack, 0, 8)
        Catch ex As Exception
            Return "" ' Request Time Out .....
        End Try
    End Function

    ''' <summary>
    ''' Refresh Config on main form  .....
    ''' </summary>
    ''' <remarks>The Method of Iinterface</remarks>
    Public Sub RefreshControl() Implements IMduable.RefreshControl
        '-----------------------------------
        With Me.m_PortCfg
            ' SelectedIndex is set straight from the device codes, so each combo box's item order
            ' must match those codes. A code beyond the item count throws, and with no Try block
            ' here the exception reaches the caller.
            frmMain.cmbBaudRate.SelectedIndex = .BaudRate
            frmMain.cmbDataBit.SelectedIndex = .DataBit
            frmMain.cmbParity.SelectedIndex = .Parity
            frmMain.cmbStopBit.SelectedIndex = .StopBit
        End With
        If m_serBufCtrl = 1 Then
            frmMain.tsmiserbufCtrl.CheckState = CheckState.Checked
        Else
            frmMain.tsmiserbufCtrl.CheckState = CheckState.Unchecked
        End If
        '-----------------------------------
        With frmMain
            ' NumericUpDown.Value throws ArgumentOutOfRangeException outside the control's Minimum
            ' to Maximum, so those limits must cover every value the setters accept.
            .nudPakLen.Value = Me.PacketLength
            .nudChrTmout.Value = Me.CharTmOut
            .nudDlmHex1.Value = Me.DelimiterHex1
            .nudDlmHex2.Value = Me.DelimiterHex2
            .cmbStripChar.SelectedIndex = Me.StripCharEnable
            ' For NotUse only radDlmDis is checked, and radDlm1 and radDlm12 stay as they were.
            ' The other two cases check radDlmEn plus the matching sub-option.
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
            '-----------------------------------
            .nudHiDesAddr.Value = Me.HiDesAddr
            .nudLowDesAddr.Value = Me.LowDesAddr
            .nudHiSerialXBee.Value = Me.HiSerialXBee
            .nudLowSerialXBee.Value = Me.LowSerialXBee
            .nudHiPanID.Value = Me.HiPanID
            .nudLowPanID.Value = Me.LowPanID
            .nudFirmwareVerXBee.Value = Me.FirmwareVerXBee
            .cmbScanCh.SelectedIndex = Me.ScanCh
            '-----------------------------------
            .lblModel.Text = Me.ModelName
            .txtMduName.Text = Me.ModuleName
            '-----------------------------------
            .txtMduName.Enabled = True
            ' For this device type the name, packet, serial and network controls are enabled,
            ' while the mode panel and router-number menu item are hidden.
            .gpbPackCtrl.Enabled = True
            .gpbSerial.Enabled = True
            .pnlNetwork.Enabled = True
            .pnlMode.Visible = False
            .tsmiRouterNumber.Visible = False
            '-----------------------------------
        End With
    End Sub

    ''' <summary>
    ''' Save Config on Main Form  .....
    ''' </summary>
    ''' <returns>True or False on Execute</returns>
    ''' <remarks>The Method of Iinterface</remarks>
    Private Function SaveFrmControl() As Boolean Implements IMduable.SaveFrmControl
        ' This method is Private, so it is reachable only through an IMduable reference. It copies
        ' the form back into this object. Out-of-range values hit the setters' message boxes and
        ' are dropped while the function still returns True. A conversion that overflows, such as
        ' Convert.ToByte on 300 or Convert.ToUInt32 on a negative value, throws and returns False,
        ' and fields assigned before it stay changed.
        Dim retVal As Boolean
        Try
            With Me.m_PortCfg
                .BaudRate = frmMain.cmbBaudRate.SelectedIndex
                .DataBit = frmMain.cmbDataBit.SelectedIndex
                .Parity = frmMain.cmbParity.SelectedIndex
                .StopBit = frmMain.cmbStopBit.SelectedIndex
            End With
            With frmMain
                '-----------------------------------
                Me.PacketLength = Convert.ToUInt32(.nudPakLen.Value)
                Me.CharTmOut = Convert.ToSingle(.nudChrTmout.Value)
                Me.DelimiterHex1 = Convert.ToByte(.nudDlmHex1.Value)
                Me.DelimiterHex2 = Convert.ToByte(.nudDlmHex2.Value)
                Me.StripCharEnable = .cmbStripChar.SelectedIndex
                If .radDlmDis.Checked = True Then
                    Me.DelimiterCtrl = IMduable.enmDelimiterCtrl.NotUse
                ' If radDlmEn is checked but neither sub-option is, DelimiterCtrl keeps its
                ' previous value.
                ElseIf .radDlmEn.Checked = True Then
                    If .radDlm1.Checked = True Then Me.DelimiterCtrl = IMduable.enmDelimiterCtrl.Delimiter1
                    If .radDlm12.Checked = True Then Me.DelimiterCtrl = IMduable.enmDelimiterCtrl.Delimiter1_2
                End If
                '-----------------------------------
                Me.HiDesAddr = Convert.ToInt32(.nudHiDesAddr.Value)
                Me.LowDesAddr = Convert.ToUInt32(.nudLowDesAddr.Value)
                Me.HiSerialXBee = Convert.ToUInt32(.nudHiSerialXBee.Value)
                Me.LowSerialXBee = Convert.ToUInt32(.nudLowSerialXBee.Value)
                '-----------------------------------
                Me.HiPanID = Convert.ToUInt32(.nudHiPanID.Value)
                Me.LowPanID = Convert.ToUInt32(.nudLowPanID.Value)
                Me.FirmwareVerXBee = Convert.ToUInt16(.nudFirmwareVerXBee.Value)
                ' RefreshControl selects the channel by index, but here it is read back from the
                ' combo text through conv_to_ch. The combo's item texts and that conversion decide
                ' the round trip.
                Me.ScanCh = .conv_to_ch(.cmbScanCh.Text)
                '-----------------------------------
                Me.ModuleName = .txtMduName.Text
                '-----------------------------------
            End With
            '-----------------------------------
            retVal = True
        Catch ex As Exception
            retVal = False
        End Try
        Return retVal
    End Function

    ''' <summary>
    ''' Save Config to Flash Module  .....
    ''' </summary>
    ''' <returns>True or False on Execute</returns>
    ''' <remarks>The Method of Iinterface</remarks>
    Public Function SaveConfig() As Boolean Implements IMduable.SaveConfig
        Dim strReadBack As String = ""
        ' Sends the bare command "SVCR" with an empty command letter, and only the exact reply
        ' "OK" gives True. WriteSerialNumber sends the same command after its write, while
        ' WriteConfig leaves it to a separate call here.
        strReadBack = frmMain.SendCommand("", "SVCR", -1, 3)
        If strReadBack = "OK" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Reset System  .....
    ''' </summary>
    ''' <returns>True or False on Execute</returns>
    ''' <remarks>The Method of Iinterface</remarks>
    Public Function ResetSystem() As Boolean Implements IMduable.ResetSystem
        Dim strReadBack As String = ""
        ' Same request shape as SaveConfig, with "RSTSYS". There is no exception handling, so
        ' failures inside SendCommand reach the caller.
        strReadBack = frmMain.SendCommand("", "RSTSYS", -1, 3)
        If strReadBack = "OK" Then
            Return True
        Else
            Return False
        End If
    End Function

#End Region

End Class
