' Dialog choosing between RS-485 and RS-422. TypeCon or the constructor seeds gSerialType, Load
' ticks the matching radio button, and OK writes the checked choice back for the caller to read
' through TypeCon.
Partial Public Class frmSerialPortType

    Private gSerialType As clsPortCfg.enmTypCon = clsPortCfg.enmTypCon.RS_485

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    Public Sub New(ByVal sType As clsPortCfg.enmTypCon)

        ' This call is required by the designer.
        InitializeComponent()
        Me.gSerialType = sType
    End Sub

    Public Property TypeCon() As clsPortCfg.enmTypCon
        Get
            Return Me.gSerialType
        End Get
        Set(ByVal Value As clsPortCfg.enmTypCon)
            Me.gSerialType = Value
        End Set
    End Property

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' Starts as RS_485, so if neither radio button is checked, OK yields RS-485.
        Dim serialType As clsPortCfg.enmTypCon = clsPortCfg.enmTypCon.RS_485

        If (rdo485.Checked) Then
            serialType = clsPortCfg.enmTypCon.RS_485
        ElseIf (rdo422.Checked) Then
            serialType = clsPortCfg.enmTypCon.RS_422
        End If

        Me.gSerialType = serialType
    End Sub

    Private Sub frmSerialPortType_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' A value that is neither type leaves both buttons unchecked.
        If (Me.gSerialType = clsPortCfg.enmTypCon.RS_485) Then
            rdo485.Checked = True
        ElseIf (Me.gSerialType = clsPortCfg.enmTypCon.RS_422) Then
            rdo422.Checked = True
        End If
    End Sub
End Class
