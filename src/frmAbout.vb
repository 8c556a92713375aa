''' <summary>
''' Shows the program name, plus the module version and serial number cached in frmMain.mduCfg, and
''' lets the user write a new serial number to the module. A successful write also updates
''' mduCfg.SerialNumber, so the cached value matches the module.
''' </summary>
Public Class frmAbout

  Public Sub New()

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    llbWeb.Links.Add(0, 15, "www.xyz.example")

  End Sub

  Private Sub llbWeb_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llbWeb.LinkClicked
    System.Diagnostics.Process.Start(e.Link.LinkData.ToString())
  End Sub

  Private Sub frmAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    Me.Text = "About " & frmMain.ProgramName

    With frmMain.mduCfg
      lblMduVer.Text = .ModuleVer
      txtSerial.Text = .SerialNumber
    End With

    ' The connect button's caption stands in for the connection state: it reads "Disconnect" only
    ' while a module is connected.
    If frmMain.tsbUsbCon.Text = "Disconnect" Then
      btnWrSerial.Enabled = True
    Else
      btnWrSerial.Enabled = False
    End If

  End Sub

  Private Sub btnWrSerial_Click(sender As Object, e As EventArgs) Handles btnWrSerial.Click

    Try

      Me.Cursor = Cursors.WaitCursor
      btnWrSerial.Enabled = False

      With frmMain.mduCfg

        ' On a failed write the cached serial number is kept. Exit Sub inside Try still runs
        ' Finally, which restores the button and cursor.
        If Not .WriteSerialNumber(txtSerial.Text) Then
          MessageBox.Show("Can not write SerialNumber module.", "write SerialNumber module - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)
          Exit Sub
        End If

        ' The cache is updated only after the module has accepted the value.
        .SerialNumber = txtSerial.Text

      End With

      MessageBox.Show("Successfully. Write Serial. Please reboot module.", "Write Serial - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information)

    Catch ex As Exception
      MessageBox.Show(("Error! Sub tsbWrite_Click : " & ex.Message), ("Write Serial - " & frmMain.ProgramName), MessageBoxButtons.OK, MessageBoxIcon.Warning)
    Finally
      ' Runs on every exit path, success, failure or exception, re-enabling the button.
      btnWrSerial.Enabled = True
      Me.Cursor = Cursors.Default
    End Try

  End Sub

End Class
