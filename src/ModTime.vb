''' <summary>
''' The time signal, the zones, today's schedule and the reserved shutdown, kept by the main
''' window's clock.
''' </summary>
Public Module ModTime

    ''' <summary> The zone in force (an index of _Itms), -1 for none, -2 before the first check. </summary>
    Private _ZnIdx As Integer = -2
    ''' <summary> The day whose schedule was read last. </summary>
    Private _ScdDay As Date

    ''' <summary>
    ''' Takes the settings at once (after FormOpt OK and at start): the strip is shown as 曲名ウィンドウ
    ''' says, the zone in force is applied again and today's schedule is read.
    ''' </summary>
    Public Sub _MakTick()
        Try
            _FormMini.Visible = _RqInfWin
            _ChkZone(Now, True)
            _ScdDay = Today
            _ClsDB._GetScd()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The clock's work of each minute: a new day's schedule, the zones, the time signal every
    ''' 間隔 minutes of the day, the schedule's spoken entries and the reserved shutdown.
    ''' </summary>
    Public Sub _ChkTime(ByVal _T As Date)
        Try
            If _T.Date <> _ScdDay Then
                _ScdDay = _T.Date
                _ClsDB._GetScd()
            End If
            _ChkZone(_T, False)

            Dim _Min As Integer = _T.Hour * 60 + _T.Minute
            Dim _Itm As _ItmStrc = _ZnItm()
            Dim _Intv As Integer = If(_Itm._ModTic, _Itm._IntvM, _IntvM)
            If _RqVoice AndAlso Not _Itm._Mute2 AndAlso _Intv > 0 AndAlso _Min Mod _Intv = 0 Then _TalkTime(_T)

            For Each _S As _ScdStrc In _Scds.ToArray
                If _S._Str <> "" AndAlso _S._STim = _Min Then _TalkScd(_S._Str)
            Next

            If _RqShutDown AndAlso _RqShutDown2 AndAlso _ShutDownTime = _T.Hour * 100 + _T.Minute Then
                _FormWarn.Show()
                _FormWarn._Tim_ShtDwn.Start()
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the first zone that holds at _T: from its start HH:MM up to its end, and with 曜日指定
    ''' only on its checked weekdays. The MP3 mute and volume follow when the zone in force changes
    ''' (or always with _Force), so a volume set by hand inside a zone stays; leaving a zone puts the
    ''' base volume back. The playlist change and 終了 run when a zone begins.
    ''' </summary>
    Public Sub _ChkZone(ByVal _T As Date, ByVal _Force As Boolean)
        Dim _HM As Integer = _T.Hour * 100 + _T.Minute
        Dim _Z As Integer = -1
        For _i As Integer = 0 To _Itms.Count - 1
            With _Itms(_i)
                If ._STH * 100 + ._STM <= _HM AndAlso _HM < ._ETH * 100 + ._ETM AndAlso
                    (Not ._Yobi OrElse New Boolean() {._Y1, ._Y2, ._Y3, ._Y4, ._Y5, ._Y6, ._Y7}(_T.DayOfWeek)) Then
                    _Z = _i
                    Exit For
                End If
            End With
        Next
        If _Z = _ZnIdx AndAlso Not _Force Then Exit Sub

        Dim _Begin As Boolean = _Z > -1 AndAlso _Z <> _ZnIdx
        _ZnIdx = _Z
        Dim _Itm As _ItmStrc = _ZnItm()
        _WMP.settings.mute = _Itm._Mute1 OrElse _FormMain._ChkB_Mute.Checked
        _WMP.settings.volume = If(_Itm._Mod1, _Itm._Vol1, _BaseVolMP3)
        _FormMain._ChkB_Dis_Mod.Text = _WMP.settings.volume.ToString
        _FormMain._ChkB_Dis_Mod.Checked = _Itm._Mute1 OrElse _Itm._Mod1
        If _Begin AndAlso _Itm._PLChg AndAlso _Itm._PLFile <> "" Then _CurPLChg(_Itm._PLFile)
        If _Begin AndAlso _Itm._Term Then _FormMini._MI_End.PerformClick()
    End Sub

    ''' <summary> The zone in force, or an empty zone (nothing muted or changed). </summary>
    Private Function _ZnItm() As _ItmStrc
        If _ZnIdx > -1 AndAlso _ZnIdx < _Itms.Count Then Return _Itms(_ZnIdx)
        Return Nothing
    End Function

    ''' <summary>
    ''' 更新 of the zone tab: the zone shown in FormOpt is copied into _Itms(_SelItm), under its
    ''' own title.
    ''' </summary>
    Public Sub _UpItm()
        Try
            If _SelItm < 0 OrElse _SelItm >= _Itms.Count Then Exit Sub
            _WkItm = _Itms(_SelItm)
            With _FormOpt
                _WkItm._STH = ._UD_ST_Zn.IntTime \ 10000
                _WkItm._STM = (._UD_ST_Zn.IntTime \ 100) Mod 100
                _WkItm._ETH = ._UD_ET_Zn.IntTime \ 10000
                _WkItm._ETM = (._UD_ET_Zn.IntTime \ 100) Mod 100
                _WkItm._Mute1 = ._ChkB_Mute_MP3.Checked
                _WkItm._Mod1 = ._ChkB_Chg_MP3.Checked
                _WkItm._Vol1 = _ItmVolMP3
                _WkItm._Mute2 = ._ChkB_Mute_Alm.Checked
                _WkItm._Mod2 = ._ChkB_Chg_Alm.Checked
                _WkItm._Vol2 = _ItmVolAlm
                _WkItm._ModTic = ._ChkB_Chg_Tick.Checked
                _WkItm._IntvM = CInt(._UD_Int_M.Value)
                _WkItm._Term = ._ChkB_Term.Checked
                _WkItm._Yobi = ._ChkB_Yobi.Checked
                _WkItm._Y1 = ._ChkB_Sun.Checked
                _WkItm._Y2 = ._ChkB_Mon.Checked
                _WkItm._Y3 = ._ChkB_Tue.Checked
                _WkItm._Y4 = ._ChkB_Wed.Checked
                _WkItm._Y5 = ._ChkB_Thr.Checked
                _WkItm._Y6 = ._ChkB_Fri.Checked
                _WkItm._Y7 = ._ChkB_Sat.Checked
                _WkItm._PLChg = ._ChkB_PL_Chg.Checked
                _WkItm._PLFile = ._CbBx_PL_Zone.Text
            End With
            _Itms(_SelItm) = _WkItm
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

#Region "音声"
    ''' <summary>
    ''' Speaks the time: 午前/午後 h時m分です, or H時m分です with 24時間制; no 分 on the hour.
    ''' </summary>
    Public Sub _TalkTime(ByVal _T As Date)
        Dim _Str As String
        If _Rq24 Then
            _Str = _T.Hour & "時"
        Else
            _Str = If(_T.Hour < 12, "午前", "午後") & (_T.Hour Mod 12) & "時"
        End If
        If _T.Minute > 0 Then _Str &= _T.Minute & "分"
        _TalkScd(_Str & "です")
    End Sub

    ''' <summary>
    ''' Speaks the text at the time signal volume in force: the zone's when it changes it, else the
    ''' base one.
    ''' </summary>
    Public Sub _TalkScd(ByVal _Str As String)
        Try
            If Not _AlwVoice Then Exit Sub
            Dim _Itm As _ItmStrc = _ZnItm()
            _Voice.Volume = If(_Itm._Mod2, _Itm._Vol2, _BaseVolAlm)
            _Voice.Speak(_Str, 1)     '1: 非同期
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the sound device's volume, each side 0 to &amp;HFFFF.
    ''' </summary>
    Public Sub _SetVol(ByVal _R As Integer, ByVal _L As Integer)
        Try
            WinMM.waveOutSetVolume(IntPtr.Zero, (CUInt(_R) << 16) Or CUInt(_L))
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "シャットダウン"
    ''' <summary>
    ''' After a read of the schedule: a shutdown or restart found for today is reserved at its
    ''' time (HHMM from the minutes of the day); otherwise none is.
    ''' </summary>
    Public Sub _ReadSDZone()
        _RqShutDown2 = _RqTempDown
        If _RqTempDown Then
            _ShutDownTime = (_TmpDownTime \ 60) * 100 + _TmpDownTime Mod 60
            _ShutDownMode = _TmpDownMode
        End If
    End Sub

    ''' <summary>
    ''' Asks the system for a shutdown (1) or a restart (2).
    ''' </summary>
    Public Sub _ShtDwnRbt(ByVal _Mode As Integer)
        Try
            User32.ExitWindowsEx(If(_Mode = 2, User32.EWX_REBOOT, User32.EWX_SHUTDOWN), 0)
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

End Module
