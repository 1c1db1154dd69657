' Builds its controls on construction, takes _FormMain as owner once loaded, and hides rather than
' closes when _L_4 is clicked.
Partial Public Class FormScd

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.Owner = _FormMain
    End Sub

#Region "　終了 クリック"
    Private Sub _L_4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _L_4.Click
        Me.Hide()
    End Sub
#End Region

End Class
