' Defines what a module class must expose: coded enums, radio and port settings as properties, and
' Boolean functions that read, write, save or reset its configuration.
Imports System.Xml.Serialization


Public Interface IMduable

    ''' <summary>
    ''' Byte-backed, so each enum value fits in one byte; the three values name no delimiter,
    ''' Delimiter1 alone, or Delimiter1 with Delimiter2.
    ''' </summary>
    Enum enmDelimiterCtrl As Byte
        NotUse = 0
        Delimiter1 = 1
        Delimiter1_2 = 2
    End Enum

    Enum enmEnable As Byte
        Disable = 0
        Enable = 1
    End Enum

    Enum enmMduType As Byte
        Coordinator = 0
        Router = 1
        Repeater = 2
    End Enum




    Property ScanCh() As Byte
    Property FirmwareVerXBee() As UInt16
    Property WirelessMode() As Byte


    ''' <summary>
    ''' Each identifier or address is split across a Low and a Hi property; HiDesAddr alone is typed
    ''' as signed Int32.
    ''' </summary>
    Property LowPanID() As UInt32
    Property HiPanID() As UInt32
    Property LowDesAddr() As UInt32
    Property HiDesAddr() As Int32
    Property LowSerialXBee() As UInt32
    Property HiSerialXBee() As UInt32
    Property PortCfg() As clsPortCfg

    Property PacketLength() As UInt32
    Property CharTmOut() As Single
    Property DelimiterCtrl() As enmDelimiterCtrl
    Property DelimiterHex1() As Byte
    Property DelimiterHex2() As Byte
    Property StripCharEnable() As enmEnable

    ''' <summary>
    ''' Each of these returns a Boolean, so callers must check the result to learn the outcome.
    ''' </summary>
    Function ReadConfig() As Boolean
    Function WriteConfig() As Boolean
    Function WriteSerialNumber(ByVal NewSerialNumber As String) As Boolean
    Function GetModelName() As String
    Function GetModuleVersion() As String
    Sub RefreshControl()
    Function SaveFrmControl() As Boolean
    Property SerialNumber() As String
    Property ModuleVer() As String
    Property ModelName() As String
    Property ModuleName() As String
    ''' <summary>
    ''' It is the only ReadOnly member, so callers can read the module's role but never set it.
    ''' </summary>
    ReadOnly Property ModuleType() As enmMduType

    Function SaveConfig() As Boolean
    Function ResetSystem() As Boolean

End Interface
