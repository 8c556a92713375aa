''' <summary>
''' A dialog edits a repeater module's high and low PAN ID and scan channel, then writes them to the
''' device. The constructor stores the module, and every other member reads that one field. On load
''' the form rejects modules that are not repeaters, then fills three numeric controls from
''' whichever of the two supported module classes it holds. The Next button copies the controls back
''' into the module and calls WriteConfig, SaveConfig and ResetSystem in that order, stopping at the
''' first failure. It then closes the main form's serial port, waits, and returns OK.
''' </summary>
Public Class frmWizRep
    ''' <summary>
    ''' Untyped, so it holds whatever frmMain.ProductName returns; only the titles of the Next
    ''' button's failure messages use it.
    ''' </summary>
    Dim ProgramName = frmMain.ProductName
    Dim mduCfg As IMduable = Nothing
    Private Sub frmWizRep_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'Update Form Text
        Me.Text = Me.Text & " - " & frmMain.ProgramName

        'Check Module Type
        If (Me.mduCfg.ModuleType <> IMduable.enmMduType.Repeater) Then
            ' Closing with Cancel here means RefreshControl never runs for a module of another
            ' type.
            MessageBox.Show("This module isn't Repeater.", "Warning! - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
            Exit Sub
        End If

        'Call Function
        Me.RefreshControl()
    End Sub

    Public Sub New(ByRef mduCfg As IMduable)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.mduCfg = mduCfg
    End Sub
    ''' <summary>
    ''' Both branches do the same thing, but the cast must match the runtime class. Any other class
    ''' gives an error box and False, as does a value outside a control's Minimum to Maximum range,
    ''' because NumericUpDown then throws.
    ''' </summary>
    Private Function RefreshControl() As Boolean
        Try
            If (TypeOf Me.mduCfg Is clsMduRP29v1_0) Then
                With CType(Me.mduCfg, clsMduRP29v1_0)
                    Me.nudHiPanID.Value = .HiPanID
                    Me.nudLowPanID.Value = .LowPanID
                    Me.nudScanCh.Value = .ScanCh
                End With

                Return True
            ElseIf (TypeOf Me.mduCfg Is clsMduRP29v2_0) Then
                With CType(Me.mduCfg, clsMduRP29v2_0)
                    Me.nudHiPanID.Value = .HiPanID
                    Me.nudLowPanID.Value = .LowPanID
                    Me.nudScanCh.Value = .ScanCh
                End With

                Return True
            End If

            ' Reached only when the module is neither supported class, so the message carries no
            ' detail text.
            MessageBox.Show("Error! Sub RefreshControl : ", "Error! - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Catch ex As System.Exception
            MessageBox.Show("Error! Sub RefreshControl : " & ex.Message, "Error! - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' This mirrors RefreshControl, but an unknown class returns False without a message, leaving
    ''' the caller to warn. Each Decimal is converted implicitly to the property's type, and a
    ''' failed conversion lands in the Catch.
    ''' </summary>
    Private Function SaveFrmControl() As Boolean
        Try
            If (TypeOf Me.mduCfg Is clsMduRP29v1_0) Then
                With CType(Me.mduCfg, clsMduRP29v1_0)
                    .HiPanID = Me.nudHiPanID.Value
                    .LowPanID = Me.nudLowPanID.Value
                    .ScanCh = Me.nudScanCh.Value
                End With

                Return True
            ElseIf (TypeOf Me.mduCfg Is clsMduRP29v2_0) Then
                With CType(Me.mduCfg, clsMduRP29v2_0)
                    .HiPanID = Me.nudHiPanID.Value
                    .LowPanID = Me.nudLowPanID.Value
                    .ScanCh = Me.nudScanCh.Value
                End With

                Return True
            End If

            Return False
        Catch ex As System.Exception
            MessageBox.Show("Error! Sub SaveFrmControl : " & ex.Message, "Error! - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Setting DialogResult on a modal form also closes it.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Me.Cursor = Cursors.WaitCursor
        ' Disabling the panel blocks a second click while the sequence runs. Finally re-enables it
        ' on every path out, including each Exit Sub.
        Me.pnlBase.Enabled = False

        Try
            'Show Warning
            Dim result As Integer = MessageBox.Show("Are you sure to write Module ?", _
                                                    "Question - " & frmMain.ProgramName, _
                                                    MessageBoxButtons.OKCancel, MessageBoxIcon.Question, _
                                                    MessageBoxDefaultButton.Button2)
            ' Button2 (Cancel) is the default, so pressing Enter aborts before anything is
            ' changed.
            If (result = DialogResult.Cancel) Then
                Exit Sub
            End If

            'Save Config
            If (Not SaveFrmControl()) Then
                MessageBox.Show("Can not save control.", "Write Module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            'Write Config
            If (Not Me.mduCfg.WriteConfig) Then
                ' If the write fails, the edited values stay in the module object but nothing is
                ' saved or rebooted.
                MessageBox.Show("Can not write data.", "Write Module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            'Save Config
            If (Not Me.mduCfg.SaveConfig) Then
                MessageBox.Show("Can not save config.", "Save module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            'Rebooting Module
            If (Not Me.mduCfg.ResetSystem) Then
                MessageBox.Show("Can not reboot module.", "Reboot module - " & ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            'Close Serial
            Try
                ' With error number 57, Close is tried once more. Any other error goes to the main
                ' form's status text and leaves the dialog open.
                frmMain.SerialPort1.Close()
            Catch ex As System.Exception When Err.Number = 57
                frmMain.SerialPort1.Close()
            Catch ex As System.Exception
                frmMain.ShowTssl("Error! Sub btnNext_Click : " & ex.Message)
                ' This exit skips the 13000 ms delay and the OK result.
                Exit Sub
            End Try

            'Delay
            frmMain.Delay(13000, True)

            'Update UI
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As System.Exception
            ' ToString includes the stack trace, where the other handlers show only Message.
            MessageBox.Show("Error! Sub btnNext_Click : " & ex.ToString, "Error! - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Finally
            Me.pnlBase.Enabled = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub
End Class
