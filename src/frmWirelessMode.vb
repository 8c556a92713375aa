' Dialog choosing coordinator or router mode. The constructor sets gMode, Load shows it, OK stores
' the checked option, and the caller reads it back through Mode.
Partial Public Class frmWirelessMode

    Private gMode As clsMduRC35v2_0.__WIRELESS_MODE = _
            clsMduRC35v2_0.__WIRELESS_MODE.__ROUTER

    Public Sub New(ByVal mode As clsMduRC35v2_0.__WIRELESS_MODE)
        ' This call is required by the designer.
        InitializeComponent()
        Me.gMode = mode
    End Sub

    Private Sub frmWirelessMode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Any mode other than coordinator is shown as router.
        If (Me.gMode = clsMduRC35v2_0.__WIRELESS_MODE.__COORDINATOR) Then
            Me.rdoCoor.Checked = True
        Else
            Me.rdoRouter.Checked = True
        End If
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        If (Me.rdoCoor.Checked) Then
            Me.gMode = clsMduRC35v2_0.__WIRELESS_MODE.__COORDINATOR
        Else
            Me.gMode = clsMduRC35v2_0.__WIRELESS_MODE.__ROUTER
        End If
    End Sub

    ''' <summary>
    ''' Exposed as Byte rather than the enum, so callers cast on the way in, and the setter takes
    ''' any byte without checking it.
    ''' </summary>
    Public Property Mode() As Byte
        Get
            Return Me.gMode
        End Get
        Set(ByVal Value As Byte)
            Me.gMode = Value
        End Set
    End Property
End Class
