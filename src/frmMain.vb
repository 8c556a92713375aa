' Declares, as one part of the partial form class, fields for the form's dialogs, panels, labels,
' numeric inputs, menu items and mode selectors, plus a Byte constant and a public flag;
' WithEvents lets handlers elsewhere in the class bind to these controls through Handles clauses.
Imports System.Threading
Imports Microsoft.VisualBasic.ControlChars

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    Friend WithEvents sfdNetwork As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ofdlNetwork As System.Windows.Forms.OpenFileDialog
    Friend WithEvents tsmiOpenNtwFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlIdentify As System.Windows.Forms.Panel
    Friend WithEvents txtMduName As System.Windows.Forms.TextBox
    Friend WithEvents lblModel As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents pnlNetwork As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents nudHiSerialXBee As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLowSerialXBee As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudHiDesAddr As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLowDesAddr As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblPackUnit As System.Windows.Forms.Label
    Friend WithEvents nudFirmwareVerXBee As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' From here types are written unqualified, which resolves only through project-level imports
    ''' of System.Windows.Forms, since this file does not import it.
    ''' </summary>
    Friend WithEvents Label9 As Label
    Friend WithEvents tsmOption As ToolStripMenuItem
    Friend WithEvents tsmiserbufCtrl As ToolStripMenuItem
    Friend WithEvents rdoChartmo As RadioButton
    Friend WithEvents rdoFrctmo As RadioButton
    Friend WithEvents pnlMode As Panel
    Friend WithEvents tsmiRouterNumber As ToolStripMenuItem
    Friend WithEvents cmbScanCh As ComboBox
    Friend WithEvents tsmiSerialType As ToolStripMenuItem
    Friend WithEvents tsmiWirelessMode As ToolStripMenuItem

    ''' <summary>
    ''' Private, so visible only inside frmMain, though across all of its partial files.
    ''' </summary>
    Private Const __MAX_ROUTER As Byte = 8

    ''' <summary>
    ''' Public field with no property or lock, so any code holding the form can read or set it
    ''' directly.
    ''' </summary>
    Public timeOutFlag As Boolean
End Class
