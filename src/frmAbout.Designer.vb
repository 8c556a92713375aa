<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbout))
    Me.Label1 = New System.Windows.Forms.Label()
    Me.lblMail = New System.Windows.Forms.Label()
    Me.lblUnderline = New System.Windows.Forms.Label()
    Me.btnOK = New System.Windows.Forms.Button()
    Me.llbWeb = New System.Windows.Forms.LinkLabel()
    Me.Label7 = New System.Windows.Forms.Label()
    Me.Label6 = New System.Windows.Forms.Label()
    Me.lblFax = New System.Windows.Forms.Label()
    Me.lblTel = New System.Windows.Forms.Label()
    Me.lblManufacture = New System.Windows.Forms.Label()
    Me.lblVerSion = New System.Windows.Forms.Label()
    Me.lblProductName = New System.Windows.Forms.Label()
    Me.txtSerial = New System.Windows.Forms.TextBox()
    Me.Label63 = New System.Windows.Forms.Label()
    Me.lblMduVer = New System.Windows.Forms.Label()
    Me.Label71 = New System.Windows.Forms.Label()
    Me.btnWrSerial = New System.Windows.Forms.Button()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.ptbIcon = New System.Windows.Forms.PictureBox()
    Me.ptbZaldedor = New System.Windows.Forms.PictureBox()
    CType(Me.ptbIcon, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ptbZaldedor, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(3, 123)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(73, 13)
    Me.Label1.TabIndex = 39
    Me.Label1.Text = "WirelessSerial"
    '
    'lblMail
    '
    Me.lblMail.AutoSize = True
    Me.lblMail.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblMail.Location = New System.Drawing.Point(82, 299)
    Me.lblMail.Name = "lblMail"
    Me.lblMail.Size = New System.Drawing.Size(89, 13)
    Me.lblMail.TabIndex = 51
    Me.lblMail.Text = "info@xyz.example"
    '
    'lblUnderline
    '
    Me.lblUnderline.AutoSize = True
    Me.lblUnderline.Location = New System.Drawing.Point(15, 254)
    Me.lblUnderline.Name = "lblUnderline"
    Me.lblUnderline.Size = New System.Drawing.Size(316, 13)
    Me.lblUnderline.TabIndex = 50
    Me.lblUnderline.Text = "-------------------------------------------------------------------------------------------------------"
    '
    'btnOK
    '
    Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
    Me.btnOK.Location = New System.Drawing.Point(253, 294)
    Me.btnOK.Name = "btnOK"
    Me.btnOK.Size = New System.Drawing.Size(75, 23)
    Me.btnOK.TabIndex = 49
    Me.btnOK.Text = "OK"
    Me.btnOK.UseVisualStyleBackColor = True
    '
    'llbWeb
    '
    Me.llbWeb.AccessibleDescription = ""
    Me.llbWeb.AutoSize = True
    Me.llbWeb.Location = New System.Drawing.Point(82, 273)
    Me.llbWeb.Name = "llbWeb"
    Me.llbWeb.Size = New System.Drawing.Size(88, 13)
    Me.llbWeb.TabIndex = 48
    Me.llbWeb.TabStop = True
    Me.llbWeb.Text = "www.xyz.example"
    '
    'Label7
    '
    Me.Label7.AutoSize = True
    Me.Label7.Location = New System.Drawing.Point(15, 299)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(41, 13)
    Me.Label7.TabIndex = 47
    Me.Label7.Text = "Email : "
    '
    'Label6
    '
    Me.Label6.AutoSize = True
    Me.Label6.Location = New System.Drawing.Point(15, 273)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(55, 13)
    Me.Label6.TabIndex = 46
    Me.Label6.Text = "Website : "
    '
    'lblFax
    '
    Me.lblFax.AutoSize = True
    Me.lblFax.Location = New System.Drawing.Point(82, 232)
    Me.lblFax.Name = "lblFax"
    Me.lblFax.Size = New System.Drawing.Size(93, 13)
    Me.lblFax.TabIndex = 45
    Me.lblFax.Text = "Fax.: 0-2000-0000"
    '
    'lblTel
    '
    Me.lblTel.AutoSize = True
    Me.lblTel.Location = New System.Drawing.Point(82, 209)
    Me.lblTel.Name = "lblTel"
    Me.lblTel.Size = New System.Drawing.Size(166, 13)
    Me.lblTel.TabIndex = 44
    Me.lblTel.Text = "Tel.: 0-2000-0001-2, 0-2000-0003"
    '
    'lblManufacture
    '
    Me.lblManufacture.AutoSize = True
    Me.lblManufacture.Location = New System.Drawing.Point(82, 186)
    Me.lblManufacture.Name = "lblManufacture"
    Me.lblManufacture.Size = New System.Drawing.Size(180, 13)
    Me.lblManufacture.TabIndex = 43
    Me.lblManufacture.Text = "Product by  Sample Devices Co., Ltd."
    '
    'lblVerSion
    '
    Me.lblVerSion.AutoSize = True
    Me.lblVerSion.Location = New System.Drawing.Point(82, 94)
    Me.lblVerSion.Name = "lblVerSion"
    Me.lblVerSion.Size = New System.Drawing.Size(187, 13)
    Me.lblVerSion.TabIndex = 42
    Me.lblVerSion.Text = "Software Version : 3.0.0   (9/01/2018)"
    '
    'lblProductName
    '
    Me.lblProductName.AutoSize = True
    Me.lblProductName.Location = New System.Drawing.Point(82, 71)
    Me.lblProductName.Name = "lblProductName"
    Me.lblProductName.Size = New System.Drawing.Size(232, 13)
    Me.lblProductName.TabIndex = 41
    Me.lblProductName.Text = "WirelessSerial Utility, Wireless RS-232/422/485"
    '
    'txtSerial
    '
    Me.txtSerial.BackColor = System.Drawing.SystemColors.Control
    Me.txtSerial.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.txtSerial.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.txtSerial.ForeColor = System.Drawing.SystemColors.ControlText
    Me.txtSerial.Location = New System.Drawing.Point(204, 163)
    Me.txtSerial.MaxLength = 4
    Me.txtSerial.Name = "txtSerial"
    Me.txtSerial.Size = New System.Drawing.Size(36, 13)
    Me.txtSerial.TabIndex = 290
    Me.txtSerial.TabStop = False
    Me.txtSerial.Text = "XXXX"
    '
    'Label63
    '
    Me.Label63.AutoSize = True
    Me.Label63.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label63.Location = New System.Drawing.Point(82, 163)
    Me.Label63.Name = "Label63"
    Me.Label63.Size = New System.Drawing.Size(79, 13)
    Me.Label63.TabIndex = 289
    Me.Label63.Text = "Serial Number :"
    '
    'lblMduVer
    '
    Me.lblMduVer.AutoSize = True
    Me.lblMduVer.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblMduVer.Location = New System.Drawing.Point(201, 140)
    Me.lblMduVer.Name = "lblMduVer"
    Me.lblMduVer.Size = New System.Drawing.Size(10, 13)
    Me.lblMduVer.TabIndex = 286
    Me.lblMduVer.Text = "-"
    '
    'Label71
    '
    Me.Label71.AutoSize = True
    Me.Label71.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label71.Location = New System.Drawing.Point(82, 140)
    Me.Label71.Name = "Label71"
    Me.Label71.Size = New System.Drawing.Size(93, 13)
    Me.Label71.TabIndex = 285
    Me.Label71.Text = "Firmware Version :"
    '
    'btnWrSerial
    '
    Me.btnWrSerial.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.btnWrSerial.BackColor = System.Drawing.SystemColors.Control
    Me.btnWrSerial.Location = New System.Drawing.Point(253, 267)
    Me.btnWrSerial.Name = "btnWrSerial"
    Me.btnWrSerial.Size = New System.Drawing.Size(75, 23)
    Me.btnWrSerial.TabIndex = 291
    Me.btnWrSerial.TabStop = False
    Me.btnWrSerial.Text = "Write Serial"
    Me.btnWrSerial.UseVisualStyleBackColor = False
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Location = New System.Drawing.Point(82, 117)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(178, 13)
    Me.Label2.TabIndex = 292
    Me.Label2.Text = "Model Support : RC35, RC36, RP29"
    '
    'ptbIcon
    '
    Me.ptbIcon.Image = CType(resources.GetObject("ptbIcon.Image"), System.Drawing.Image)
    Me.ptbIcon.Location = New System.Drawing.Point(15, 71)
    Me.ptbIcon.Name = "ptbIcon"
    Me.ptbIcon.Size = New System.Drawing.Size(48, 48)
    Me.ptbIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
    Me.ptbIcon.TabIndex = 37
    Me.ptbIcon.TabStop = False
    '
    'ptbZaldedor
    '
    Me.ptbZaldedor.BackColor = System.Drawing.Color.White
    Me.ptbZaldedor.Dock = System.Windows.Forms.DockStyle.Top
    Me.ptbZaldedor.Image = CType(resources.GetObject("ptbZaldedor.Image"), System.Drawing.Image)
    Me.ptbZaldedor.Location = New System.Drawing.Point(0, 0)
    Me.ptbZaldedor.Name = "ptbZaldedor"
    Me.ptbZaldedor.Size = New System.Drawing.Size(340, 62)
    Me.ptbZaldedor.TabIndex = 25
    Me.ptbZaldedor.TabStop = False
    '
    'frmAbout
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(340, 327)
    Me.ControlBox = False
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.btnWrSerial)
    Me.Controls.Add(Me.txtSerial)
    Me.Controls.Add(Me.Label63)
    Me.Controls.Add(Me.lblMduVer)
    Me.Controls.Add(Me.Label71)
    Me.Controls.Add(Me.lblMail)
    Me.Controls.Add(Me.lblUnderline)
    Me.Controls.Add(Me.btnOK)
    Me.Controls.Add(Me.llbWeb)
    Me.Controls.Add(Me.Label7)
    Me.Controls.Add(Me.Label6)
    Me.Controls.Add(Me.lblFax)
    Me.Controls.Add(Me.lblTel)
    Me.Controls.Add(Me.lblManufacture)
    Me.Controls.Add(Me.lblVerSion)
    Me.Controls.Add(Me.lblProductName)
    Me.Controls.Add(Me.ptbIcon)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.ptbZaldedor)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.Name = "frmAbout"
    Me.ShowIcon = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "About WirelessSerial Utility"
    CType(Me.ptbIcon, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ptbZaldedor, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents ptbIcon As System.Windows.Forms.PictureBox
  Friend WithEvents ptbZaldedor As System.Windows.Forms.PictureBox
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents lblMail As System.Windows.Forms.Label
  Friend WithEvents lblUnderline As System.Windows.Forms.Label
  Friend WithEvents btnOK As System.Windows.Forms.Button
  Friend WithEvents llbWeb As System.Windows.Forms.LinkLabel
  Friend WithEvents Label7 As System.Windows.Forms.Label
  Friend WithEvents Label6 As System.Windows.Forms.Label
  Friend WithEvents lblFax As System.Windows.Forms.Label
  Friend WithEvents lblTel As System.Windows.Forms.Label
  Friend WithEvents lblManufacture As System.Windows.Forms.Label
  Friend WithEvents lblVerSion As System.Windows.Forms.Label
  Friend WithEvents lblProductName As System.Windows.Forms.Label
  Friend WithEvents txtSerial As System.Windows.Forms.TextBox
  Friend WithEvents Label63 As System.Windows.Forms.Label
  Friend WithEvents lblMduVer As System.Windows.Forms.Label
  Friend WithEvents Label71 As System.Windows.Forms.Label
  Friend WithEvents btnWrSerial As System.Windows.Forms.Button
  Friend WithEvents Label2 As System.Windows.Forms.Label

End Class
