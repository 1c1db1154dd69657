''' <summary>
''' Counts down to a shutdown or restart: each timer tick takes one second off _Zan, rewrites the
''' warning label, and at zero hides the form and calls _ShtDwnRbt with _ShutDownMode. OK makes that
''' call at once, while Cancel stops the timer and clears _RqShutDown.
''' </summary>
Public Class FormWarn
    Private _Zan As Integer = 300

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Owner = _FormMain
    End Sub

    Private Sub _B_Cnl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _B_Cnl.Click
        Me.Hide()
        _Tim_ShtDwn.Stop()
        _RqShutDown = False
    End Sub

    Private Sub _B_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _B_OK.Click
        Me.Hide()
        _ShtDwnRbt(_ShutDownMode)
    End Sub

    Private Sub _Tim_ShtDwn_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Tim_ShtDwn.Tick
        ' Starting from 300, the first tick leaves 299, which the label shows as 4分59秒 through
        ' integer division and Mod by 60.
        _Zan -= 1
        If _Zan = 0 Then
            Me.Hide()
            _ShtDwnRbt(_ShutDownMode)
        End If
        If _ShutDownMode = 1 Then
            _L_Warn.Text = "後" & (_Zan \ 60).ToString & "分" & (_Zan Mod 60).ToString & "秒でシャットダウンします"
        Else
            _L_Warn.Text = "後" & (_Zan \ 60).ToString & "分" & (_Zan Mod 60).ToString & "秒で再起動します"
        End If
    End Sub
End Class
