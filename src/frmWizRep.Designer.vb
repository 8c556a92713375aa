<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWizRep
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlBase = New System.Windows.Forms.Panel
        Me.gpbNetwork = New System.Windows.Forms.GroupBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.nudScanCh = New System.Windows.Forms.NumericUpDown
        Me.Label8 = New System.Windows.Forms.Label
        Me.nudHiPanID = New System.Windows.Forms.NumericUpDown
        Me.nudLowPanID = New System.Windows.Forms.NumericUpDown
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.pnlBase.SuspendLayout()
        Me.gpbNetwork.SuspendLayout()
        CType(Me.nudScanCh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHiPanID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLowPanID, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.BackColor = System.Drawing.Color.CornflowerBlue
        Me.pnlBase.Controls.Add(Me.gpbNetwork)
        Me.pnlBase.Controls.Add(Me.btnNext)
        Me.pnlBase.Controls.Add(Me.btnClose)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(228, 109)
        Me.pnlBase.TabIndex = 0
        '
        'gpbNetwork
        '
        Me.gpbNetwork.BackColor = System.Drawing.Color.LightSteelBlue
        Me.gpbNetwork.Controls.Add(Me.Label19)
        Me.gpbNetwork.Controls.Add(Me.Label15)
        Me.gpbNetwork.Controls.Add(Me.nudScanCh)
        Me.gpbNetwork.Controls.Add(Me.Label8)
        Me.gpbNetwork.Controls.Add(Me.nudHiPanID)
        Me.gpbNetwork.Controls.Add(Me.nudLowPanID)
        Me.gpbNetwork.Enabled = False
        Me.gpbNetwork.Location = New System.Drawing.Point(10, 9)
        Me.gpbNetwork.Name = "gpbNetwork"
        Me.gpbNetwork.Size = New System.Drawing.Size(207, 72)
        Me.gpbNetwork.TabIndex = 231
        Me.gpbNetwork.TabStop = False
        Me.gpbNetwork.Text = "Network"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(167, 42)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(26, 13)
        Me.Label19.TabIndex = 30
        Me.Label19.Text = "Hex"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Blue
        Me.Label15.Location = New System.Drawing.Point(13, 20)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(73, 13)
        Me.Label15.TabIndex = 27
        Me.Label15.Text = "Scan channel"
        '
        'nudScanCh
        '
        Me.nudScanCh.Location = New System.Drawing.Point(93, 18)
        Me.nudScanCh.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.nudScanCh.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudScanCh.Name = "nudScanCh"
        Me.nudScanCh.Size = New System.Drawing.Size(61, 20)
        Me.nudScanCh.TabIndex = 26
        Me.nudScanCh.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.Location = New System.Drawing.Point(13, 42)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 13)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "Pan ID"
        '
        'nudHiPanID
        '
        Me.nudHiPanID.Enabled = False
        Me.nudHiPanID.Hexadecimal = True
        Me.nudHiPanID.Location = New System.Drawing.Point(158, 18)
        Me.nudHiPanID.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudHiPanID.Name = "nudHiPanID"
        Me.nudHiPanID.Size = New System.Drawing.Size(48, 20)
        Me.nudHiPanID.TabIndex = 20
        Me.nudHiPanID.Value = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudHiPanID.Visible = False
        '
        'nudLowPanID
        '
        Me.nudLowPanID.Hexadecimal = True
        Me.nudLowPanID.Location = New System.Drawing.Point(93, 40)
        Me.nudLowPanID.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudLowPanID.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLowPanID.Name = "nudLowPanID"
        Me.nudLowPanID.Size = New System.Drawing.Size(61, 20)
        Me.nudLowPanID.TabIndex = 19
        Me.nudLowPanID.Value = New Decimal(New Integer() {65535, 0, 0, 0})
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(142, 87)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(75, 23)
        Me.btnNext.TabIndex = 92
        Me.btnNext.Text = "Next >>"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(10, 87)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 91
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'frmWizRep
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(228, 109)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlBase)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximumSize = New System.Drawing.Size(291, 148)
        Me.Name = "frmWizRep"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Wizard Config Repeater"
        Me.pnlBase.ResumeLayout(False)
        Me.gpbNetwork.ResumeLayout(False)
        Me.gpbNetwork.PerformLayout()
        CType(Me.nudScanCh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHiPanID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLowPanID, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents gpbNetwork As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents nudScanCh As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents nudHiPanID As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLowPanID As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label19 As System.Windows.Forms.Label
End Class
