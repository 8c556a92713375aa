' Lets the user pick a router count from 0 to 7 in a combo box, seeded from and returned through
' RouterAmount.
Partial Public Class frmRouterNum

    Private Const __MaxRouter As Byte = 7
    Private gRouterNum As Byte = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal num As Byte)
        InitializeComponent()
        Me.gRouterNum = num
    End Sub

    Private Sub frmRouterNum_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim i As Byte = 0

        cmbRouter.Items.Clear()

        For i = 0 To __MaxRouter
            cmbRouter.Items.Add(i.ToString())
        Next
        ' Items are added in order from 0 to 7, so the index equals the value; gRouterNum must be
        ' 0–7 here, or setting SelectedIndex throws.
        cmbRouter.SelectedIndex = gRouterNum
    End Sub

    Public Property RouterAmount() As Byte
        Get
            Return Me.gRouterNum
        End Get
        Set(ByVal Value As Byte)
            Me.gRouterNum = Value
        End Set
    End Property

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        gRouterNum = CByte(cmbRouter.Text)
    End Sub
End Class
