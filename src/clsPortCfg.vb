''' <summary>
''' Holds one serial-port setup (baud rate, data bits, parity, stop bits, line type, timing mode and
''' the NH byte) as Byte-backed enums and private fields. The constructor presets 9600 baud, 8 data
''' bits, no parity, 1 stop bit, RS-485 and character timeout. The five range-checked setters reject
''' a value past their enum's last member by showing a message box captioned with strErrTitle and
''' keeping the old value, so callers get no exception. SerTimmingMode and NH store whatever they
''' are given.
''' </summary>
Public Class clsPortCfg

  ''' <summary>
  ''' Members are numbered from 0 in declaration order, so the stored value is an index, not a rate:
  ''' _9600 is held as 1 and _115200 as 5.
  ''' </summary>
  Public Enum enmBaudRate As Byte
    _4800
    _9600
    _19200
    _38400
    _57600
    _115200
  End Enum
  Public Enum enmDataBit As Byte
    _7_Bits
    _8_Bits
  End Enum
  Public Enum enmParity As Byte
    None
    Odd
    Even
  End Enum
  Public Enum enmStopBit As Byte
    _1_Bits
    _2_Bits
  End Enum
  Public Enum enmTypCon As Byte
    RS_485
    RS_422
  End Enum
  ''' <summary>
  ''' Selects how the end of a serial frame is judged: by a gap between characters or by a fixed
  ''' time in milliseconds.
  ''' </summary>
  Public Enum enmSerMode As Byte 'Serial port Timming Mode
    _CHAR_TMO ' Character time out
    _FRC_TMO ' Force time out ms.
  End Enum

#Region " Private Variable "
  Private m_BaudRate As enmBaudRate
  Private m_DataBit As enmDataBit
  Private m_Parity As enmParity
  Private m_StopBit As enmStopBit
  Private m_TypCon As enmTypCon
  Private m_SerBufCtrl As String = String.Empty
  Private m_SerTimmingMode As enmSerMode = enmSerMode._CHAR_TMO
  ''' <summary>
  ''' Starts at 0, is left unchanged by the constructor, and is reached only through NH.
  ''' </summary>
  Private m_XbNH As Byte = 0
#End Region

#Region " Property "
  ''' <summary>
  ''' Built once per instance while the fields initialize; ToString gives the type name unless
  ''' overridden. It is the caption of every setter's error message.
  ''' </summary>
  Dim strErrTitle As String = "Error!  Obj " & ToString() & " - " & frmMain.ProgramName

  Public Property BaudRate() As enmBaudRate
    Get
      Return m_BaudRate
    End Get
    Set(ByVal Value As enmBaudRate)
      ' Bounds follow the enum: _115200 is the last member. An out-of-range value only shows a
      ' message and keeps the previous value, with no exception. A new enum member needs this
      ' bound raised.
      If Value >= enmBaudRate._4800 AndAlso Value <= enmBaudRate._115200 Then
        m_BaudRate = Value
      Else
        MessageBox.Show("Error! Property BaudRate : Value Out Of Range", strErrTitle, MessageBoxButtons.OK)
      End If
    End Set

  End Property

  Public Property DataBit() As enmDataBit
    Get
      Return m_DataBit
    End Get

    Set(ByVal Value As enmDataBit)
      ' Because the enum is a Byte, the lower-bound test can never fail, so only values above 1
      ' are rejected: CType(2, enmDataBit) shows the message and leaves 8 bits in place.
      If Value >= enmDataBit._7_Bits AndAlso Value <= enmDataBit._8_Bits Then
        m_DataBit = Value
      Else
        MessageBox.Show("Error! Property DataBit : Value Out Of Range", strErrTitle, MessageBoxButtons.OK)
      End If
    End Set

  End Property

  Public Property Parity() As enmParity
    Get
      Return m_Parity
    End Get

    Set(ByVal Value As enmParity)
      ' Accepts 0 to 2 only; same keep-old-value behaviour on rejection.
      If Value >= enmParity.None AndAlso Value <= enmParity.Even Then
        m_Parity = Value
      Else
        MessageBox.Show("Error! Property Parity : Value Out Of Range", strErrTitle, MessageBoxButtons.OK)
      End If
    End Set

  End Property

  Public Property StopBit() As enmStopBit
    Get
      Return m_StopBit
    End Get

    Set(ByVal Value As enmStopBit)
      If Value >= enmStopBit._1_Bits AndAlso Value <= enmStopBit._2_Bits Then
        m_StopBit = Value
      Else
        MessageBox.Show("Error! Property StopBit : Value Out Of Range", strErrTitle, MessageBoxButtons.OK)
      End If
    End Set

  End Property

  Public Property TypCon() As enmTypCon
    Get
      Return m_TypCon
    End Get

    Set(ByVal Value As enmTypCon)
      ' Accepts 0 for RS-485 and 1 for RS-422; any other value leaves the current line type.
      If Value >= enmTypCon.RS_485 AndAlso Value <= enmTypCon.RS_422 Then
        m_TypCon = Value
      Else
        MessageBox.Show("Error! Property TypCon : Value Out Of Range", strErrTitle, MessageBoxButtons.OK)
      End If
    End Set

  End Property

  Public Property SerTimmingMode() As enmSerMode
    Get
      Return m_SerTimmingMode
    End Get

    Set(ByVal value As enmSerMode)
      ' Unlike the other enum setters, there is no range check, so any Byte cast to enmSerMode is
      ' stored.
      m_SerTimmingMode = value
    End Set
  End Property

  Public Property NH() As Byte
    Get
      Return m_XbNH
    End Get
    Set(ByVal value As Byte)
      m_XbNH = value
    End Set
  End Property

#End Region

  ''' <summary>
  ''' Gives a usable 9600-8-N-1 RS-485 setup before any property is set.
  ''' </summary>
  Public Sub New()

    '[add at 092011]
    m_TypCon = enmTypCon.RS_485 ' default for clearity
    '[/add at 092011]

    m_BaudRate = enmBaudRate._9600
    m_DataBit = enmDataBit._8_Bits
    m_Parity = enmParity.None
    m_StopBit = enmStopBit._1_Bits
    m_SerTimmingMode = enmSerMode._CHAR_TMO

  End Sub

End Class
