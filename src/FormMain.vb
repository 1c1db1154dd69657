''' <summary>
''' The main window: the current playlist, the play buttons, the MP3 volume, the tray icon and the
''' clock.
''' </summary>
Public Class FormMain

    ''' <summary> The minute the clock worked last. </summary>
    Private _PrvMin As Integer = -1

    Public Sub New()
        InitializeComponent()
        _NI.Icon = Me.Icon
    End Sub

#Region "閉じる"
    ''' <summary>
    ''' The close box hides the window to the tray and gives the strip back when 曲名ウィンドウ is on;
    ''' only 終了 ends the program.
    ''' </summary>
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            If e.CloseReason = CloseReason.UserClosing AndAlso Not _Terminate Then
                e.Cancel = True
                Me.Hide()
                If _RqInfWin Then _FormMini.Show()
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The tray icon does what the strip's メイン画面 does.
    ''' </summary>
    Private Sub _NI_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _NI.Click
        _FormMini._MI_Restore.PerformClick()
    End Sub
#End Region

#Region "ボタン"
    ' The buttons do what the strip's menu items of the same name do.
    Private Sub _B_Rew_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _B_Rew.Click
        _FormMini._MI_Rew_Click(sender, e)
    End Sub

    Private Sub _B_Play_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _B_Play.Click
        _FormMini._MI_Play_Click(sender, e)
    End Sub

    Private Sub _B_FF_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _B_FF.Click
        _FormMini._MI_Fwd_Click(sender, e)
    End Sub

    Private Sub _B_Stop_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _B_Stop.Click
        _FormMini._MI_Stop_Click(sender, e)
    End Sub

    Private Sub _B_Opt_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _B_Opt.Click
        Try
            _FormOpt._MakeFormOpt()
            _FormOpt.Show()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "ボリューム"
    ''' <summary>
    ''' The bar is the base MP3 volume; moving it also lifts a zone's change until the zone in force
    ''' changes.
    ''' </summary>
    Private Sub _HSB_BaseVol_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _HSB_BaseVol.ValueChanged
        Try
            _BaseVolMP3 = _HSB_BaseVol.Value
            _WMP.settings.volume = _BaseVolMP3
            _ChkB_Dis_Mod.Text = _BaseVolMP3.ToString
            _ChkB_Dis_Mod.Checked = False
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    Private Sub _ChkB_Mute_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _ChkB_Mute.CheckedChanged
        Try
            _WMP.settings.mute = _ChkB_Mute.Checked
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "プレイリスト"
    ''' <summary>
    ''' Draws an entry: the playing one in red, disabled ones in gray and, in random order, the ones
    ''' already played in blue.
    ''' </summary>
    Private Sub _LB_PL_Cur_DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs) Handles _LB_PL_Cur.DrawItem
        Try
            If e.Index < 0 OrElse e.Index >= _PlayListCur.Count Then Exit Sub
            e.DrawBackground()
            Dim _Col As Color = e.ForeColor
            If Not _PlayListCur(e.Index)._Enable Then
                _Col = Color.Gray
            ElseIf _RqRnd AndAlso _PlayListCur(e.Index)._Done Then
                _Col = Color.SteelBlue
            End If
            If _InPlay AndAlso e.Index = _PlayPos Then _Col = Color.Red
            TextRenderer.DrawText(e.Graphics, _LB_PL_Cur.Items(e.Index).ToString, e.Font, e.Bounds, _Col, TextFormatFlags.Left Or TextFormatFlags.VerticalCenter)
            e.DrawFocusRectangle()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Brings the entry at _Pos into view and redraws the list.
    ''' </summary>
    Public Sub _LB_PlayList_Reset(ByVal _Pos As Integer)
        Try
            If _Pos >= 0 AndAlso _Pos < _LB_PL_Cur.Items.Count Then _LB_PL_Cur.TopIndex = _Pos
            _LB_PL_Cur.Invalidate()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "時計"
    ''' <summary>
    ''' Each second: the next entry when a track has ended (not while dropped files play), the
    ''' schedule popup once the day's text has been read, and the work of each new minute.
    ''' </summary>
    Private Sub _Tim_Clock_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _Tim_Clock.Tick
        Try
            If _InPlay AndAlso Not _InPause AndAlso Not _InIntrpt Then
                Dim _St As WMPLib.WMPPlayState = _WMP.playState
                If _St = WMPLib.WMPPlayState.wmppsMediaEnded OrElse _St = WMPLib.WMPPlayState.wmppsStopped Then _FeedPlay("N")
            End If
            If _Scd <> "" AndAlso _FormScd._L_4.Text <> _Scd Then
                _FormScd._L_4.Text = _Scd
                _FormScd.Show()
            End If
            Dim _T As Date = Now
            If _T.Minute <> _PrvMin Then
                _PrvMin = _T.Minute
                _ChkTime(_T)
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

End Class
