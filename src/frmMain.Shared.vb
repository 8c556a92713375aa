Imports System.IO.Ports
Imports System.Threading

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public Shared ReadOnly Models() As String = {"RC35", "RC36", "RP29"}
    Public Shared ReadOnly ProgramName As String = "Zaldedor WirelessSerial Utility"
    ''' <summary>
    ''' Holds two entries, as sPacketCtrlUnit does, so one index fits both arrays.
    ''' </summary>
    Public Shared sPacketCtrlHead() As String = {"Character Timeout", "Force Transmit"}
    Public Shared sPacketCtrlUnit() As String = {"Characters", "Milliseconds"}

    ''' <summary>
    ''' Not ReadOnly, so a change here applies to every frmMain instance.
    ''' </summary>
    Public Shared gPtcEndian As Func.DATA_ENDIAN = Func.DATA_ENDIAN.__L_ENDIAN

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' AndAlso skips the call when components is Nothing; with disposing False, only the base
        ' cleanup runs.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in both cases so the base form still releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
