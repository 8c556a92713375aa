''' <summary>
''' A connect dialog that opens frmMain's shared SerialPort1 on the chosen port and reads the
''' module's identifier. It checks the firmware version and builds the handler that matches the
''' model and version. The handler reads the module configuration, and only then is it kept and the
''' dialog closed with OK. Every failure goes through Refuse, which warns and closes the port, so
''' the dialog stays open for another try. The requested module type decides which models are
''' accepted.
''' </summary>
Public Class frmConnect
    Private gPtcEndian As Func.DATA_ENDIAN = Func.DATA_ENDIAN.__L_ENDIAN
    Private gMduType As IMduable.enmMduType = IMduable.enmMduType.Coordinator
    Private mduCfg As IMduable = Nothing

    ''' <summary>
    ''' ptcEndian is the byte order given to the V1 handlers; V2 handlers are always
    ''' little-endian, as in frmMain.OpenPort.
    ''' </summary>
    Public Sub New(ByVal ptcEndian As Func.DATA_ENDIAN, ByVal mduType As IMduable.enmMduType, ByVal message As String)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.gPtcEndian = ptcEndian
        Me.gMduType = mduType
        Me.lblMessage.Text = message
    End Sub

    ''' <summary>
    ''' The connected module with its configuration read; Nothing until Connect succeeds.
    ''' </summary>
    Public ReadOnly Property GetMduCfg() As IMduable
        Get
            Return Me.mduCfg
        End Get
    End Property

    Private Sub frmConnect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = Me.Text & " - " & frmMain.ProgramName
        frmMain.RefreshCOMPort()
        ' frmMain's port list is refreshed first and then copied, so this combo offers the same
        ' port numbers as the main toolbar.
        For Each port As Object In frmMain.tspCmbComm.Items
            cmbComm.Items.Add(port)
        Next
        If cmbComm.Items.Count > 0 Then
            cmbComm.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Opens the port and identifies the module the way frmMain.OpenPort does. A refused module
    ''' closes the port and leaves the dialog open for another try.
    ''' </summary>
    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click
        Me.Cursor = Cursors.WaitCursor
        ' The panel is disabled so a second click can't start another connect while one is
        ' running. Finally re-enables it on every path, including the Exit Sub returns inside the
        ' Try.
        pnlBase.Enabled = False
        Try
            With frmMain.SerialPort1
                .PortName = "COM" & cmbComm.Text
                .BaudRate = 9600
                .DataBits = 8
                .Parity = System.IO.Ports.Parity.None
                .StopBits = System.IO.Ports.StopBits.One
                Try
                    .Open()
                Catch ex As Exception
                    MessageBox.Show("Can't Open Port.", "Error! - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' The port never opened, so nothing is closed here.
                    Exit Sub
                End Try
            End With

            Dim strTmpReadData As String = frmMain.SendCommand("R", "0000001C", -1, 3)
            If strTmpReadData = "" Then
                Refuse("Module can't read identifier.")
                Exit Sub
            End If

            ' A reply whose version text starts with "V1." gets a V1 handler built with
            ' gPtcEndian. Any other version gets the V2 handler, which is always little-endian.
            Dim strName As String = Func.HexSubStr(strTmpReadData, 0, 16)
            Dim strModuleVer As String = Func.HexSubStr(strTmpReadData, 16, 8)
            If Not clsVersionCtrl.SupportVersion(strModuleVer) Then
                Refuse("This program isn't support module version " & strModuleVer & ".")
                Exit Sub
            End If

            ' Coordinators and routers are RC35 or RC36, repeaters are RP29.
            Dim bolV1 As Boolean = strModuleVer.StartsWith("V1.")
            Dim mduTmp As IMduable = Nothing
            ' Repeater mode accepts only an exact "RP29". Any other mode accepts only "RC35" or
            ' "RC36", so an RP29 module is refused there.
            If gMduType = IMduable.enmMduType.Repeater Then
                If strName = "RP29" Then
                    If bolV1 Then
                        mduTmp = New clsMduRP29v1_0(gPtcEndian)
                    Else
                        mduTmp = New clsMduRP29v2_0(Func.DATA_ENDIAN.__L_ENDIAN)
                    End If
                End If
            ElseIf strName = "RC35" Then
                If bolV1 Then
                    mduTmp = New clsMduRC35v1_0(gPtcEndian)
                Else
                    mduTmp = New clsMduRC35v2_0(Func.DATA_ENDIAN.__L_ENDIAN)
                End If
            ElseIf strName = "RC36" Then
                If bolV1 Then
                    mduTmp = New clsMduRC36v1_0(gPtcEndian)
                Else
                    mduTmp = New clsMduRC36v2_0(Func.DATA_ENDIAN.__L_ENDIAN)
                End If
            End If
            If mduTmp Is Nothing Then
                If gMduType = IMduable.enmMduType.Repeater Then
                    Refuse("Module is not RP29.")
                Else
                    Refuse("Module is not RC35/RC36.")
                End If
                Exit Sub
            End If

            ' The version is stored on the handler before ReadConfig runs. mduCfg is assigned only
            ' after ReadConfig succeeds, so GetMduCfg stays Nothing after any failure.
            mduTmp.ModuleVer = strModuleVer
            If Not mduTmp.ReadConfig() Then
                Refuse("Not Successfully. Load Config Module")
                Exit Sub
            End If

            Me.mduCfg = mduTmp
            ' The port is left open for the caller once OK is returned.
            Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            ' An unexpected exception is handled like a refusal, so the port is closed as well.
            Refuse("Error! Sub btnConnect_Click : " & ex.Message)
        Finally
            pnlBase.Enabled = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub Refuse(ByVal message As String)
        MessageBox.Show(message, "Warning! - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ' ClosePort checks IsOpen, so it can run even if the port never opened.
        frmMain.ClosePort()
    End Sub
End Class
