''' <summary>
''' Playing the current playlist: order rules, the end of a track, buttons, pause, disabling an
''' entry, volume and dropped files.
''' </summary>
Public Class PlayTests

    ''' <summary>
    ''' Sets random, repeat-whole-list and repeat-selected order. With all three off, the list is
    ''' played once.
    ''' </summary>
    Private Shared Sub Order(ByVal _Rnd As Boolean, ByVal _All As Boolean, ByVal _Sel As Boolean)
        _RqRnd = _Rnd : _RqRptAll = _All : _RqRptSel = _Sel
    End Sub

    ''' <summary>
    ''' The entry is read into _WkPL, marked disabled and done, and stored back at the same index.
    ''' </summary>
    Private Shared Sub Disable(ByVal _Pos As Integer)
        _WkPL = _PlayListCur(_Pos) : _WkPL._Enable = False : _WkPL._Done = True : _PlayListCur(_Pos) = _WkPL
    End Sub

    <Fact> Public Sub NextAndPreviousFollowTheOrderAndSkipDisabledEntries()
        Env.Start(Nothing, 4)
        Disable(1)
        Order(False, False, False)      'リストを一度
        ' C plays the current position, N the next enabled entry and R the previous one. With
        ' entry 1 disabled, N from 0 lands on 2 and R from 2 goes back to 0.
        _FeedPlay("C")
        Assert.Equal(0, _PlayPos)
        _FeedPlay("N")
        Assert.Equal(2, _PlayPos)
        Assert.EndsWith("t2.wav", _WMP.URL)
        _FeedPlay("R")
        Assert.Equal(0, _PlayPos)
        ' When playing the list once, R at the first entry stays at 0 instead of wrapping.
        _FeedPlay("R")
        Assert.Equal(0, _PlayPos)
        _PlayPos = 3
        ' When playing the list once, N past the last entry ends play.
        _FeedPlay("N")
        Assert.False(_InPlay)

        Order(False, True, False)       '全曲
        _PlayPos = 3
        ' Repeat-all wraps both ways: N from 3 gives 0, and R from 0 gives 3.
        _FeedPlay("N")
        Assert.Equal(0, _PlayPos)
        _FeedPlay("R")
        Assert.Equal(3, _PlayPos)

        Order(False, False, True)       '選択
        ' Entries 1 and 2 are selected, but 1 is disabled, so 2 is the only playable one. Both C
        ' from 0 and N settle on 2.
        _FormMain._LB_PL_Cur.SetSelected(1, True)
        _FormMain._LB_PL_Cur.SetSelected(2, True)
        _PlayPos = 0
        _FeedPlay("C")
        Assert.Equal(2, _PlayPos)
        _FeedPlay("N")
        Assert.Equal(2, _PlayPos)

        Order(True, False, False)       'ランダム
        Dim _Seen As New List(Of Integer)
        ' In random order, six Next calls play each enabled entry (0, 2 and 3) once in the first
        ' three and once again in the last three, and play goes on.
        For _i = 1 To 6
            _FeedPlay("N")
            _Seen.Add(_PlayPos)
        Next
        Assert.Equal({0, 2, 3}, _Seen.Take(3).OrderBy(Function(p) p))
        Assert.Equal({0, 2, 3}, _Seen.Skip(3).OrderBy(Function(p) p))
        Assert.True(_InPlay)
    End Sub

    <Fact> Public Sub TheEndOfATrackFeedsTheNextAndTheListOnceStopsAfterTheLast()
        Env.Start(Nothing, 2)
        Order(False, False, False)
        _FeedPlay("C")
        ' Each wav lasts 0.3 s, so a 450 ms sleep lets the track end before the clock tick is
        ' fired by hand. The clock timer was stopped at start.
        Threading.Thread.Sleep(450)
        Fire(_FormMain, "_Tim_Clock_Tick")
        Assert.Equal(1, _PlayPos)
        Assert.Equal(WMPLib.WMPPlayState.wmppsPlaying, _WMP.playState)
        Threading.Thread.Sleep(450)
        ' After the second and last track, the tick ends play because the list is played once.
        Fire(_FormMain, "_Tim_Clock_Tick")
        Assert.False(_InPlay)
    End Sub

    <Fact> Public Sub MainWindowButtonsPlayNextStopAndFollowThePlayState()
        Env.Start(Nothing, 3)
        Order(False, True, False)
        ' Out captures the click's standard output, which names the opened file.
        Dim _Out = Out(Sub() _FormMain._B_Play.PerformClick())
        Assert.Contains("t0.wav", _Out)
        ' Firing the strip's timer tick by hand refreshes the main window's buttons from the play
        ' state. While playing, Play is off and FF is on. After Stop, Play is on and Stop is off.
        Fire(_FormMini, "_Timer_Elapsed")
        Assert.False(_FormMain._B_Play.Enabled)
        Assert.True(_FormMain._B_FF.Enabled)
        _FormMain._B_FF.PerformClick()
        Assert.Equal(1, _PlayPos)
        Fire(_FormMini, "_Timer_Elapsed")
        _FormMain._B_Rew.PerformClick()
        Assert.Equal(0, _PlayPos)
        Fire(_FormMini, "_Timer_Elapsed")
        _FormMain._B_Stop.PerformClick()
        Assert.False(_InPlay)
        Fire(_FormMini, "_Timer_Elapsed")
        Assert.True(_FormMain._B_Play.Enabled)
        Assert.False(_FormMain._B_Stop.Enabled)
    End Sub

    <Fact> Public Sub PauseAndResumeHoldThePositionAndShowThePauseLabel()
        Env.Start(Nothing, 1)
        _FeedPlay("C")
        _FormMini._MI_Pause.PerformClick()
        Assert.True(_InPause)
        Assert.True(_FormMini._L_Pause.Visible)
        ' The position is read twice, 100 ms apart, and must not move while paused.
        Dim _At = _WMP.controls.currentPosition
        Threading.Thread.Sleep(100)
        Assert.Equal(_At, _WMP.controls.currentPosition)
        ' _MI_Play_Click is called directly, with Nothing for both sender and arguments.
        _FormMini._MI_Play_Click(Nothing, Nothing)
        Assert.False(_InPause)
        Assert.False(_FormMini._L_Pause.Visible)
        Assert.Equal(WMPLib.WMPPlayState.wmppsPlaying, _WMP.playState)
    End Sub

    <Fact> Public Sub DisablingTheEntrySavesItAndPlaysTheNext()
        Env.Start(Nothing, 3)
        _FeedPlay("C")
        ' Disabling the playing entry clears its _Enable, moves to entry 1 and rewrites the
        ' Default playlist file. The file's first line then ends with the tab-separated flags
        ' False and True.
        _FormMini._MI_Del.PerformClick()
        Assert.False(_PlayListCur(0)._Enable)
        Assert.Equal(1, _PlayPos)
        Assert.EndsWith(vbTab & "False" & vbTab & "True", File.ReadAllLines(_MyPath & "/PlayList/OzMP3PlayList_Default.txt")(0))
    End Sub

    <Fact> Public Sub VolumeBarAndMuteReachThePlayer()
        Env.Start()
        ' The scroll bar sets both the player's volume and _BaseVolMP3. The mute box and the
        ' strip's mute item each toggle the player's mute.
        _FormMain._HSB_BaseVol.Value = 30
        Assert.Equal(30, _WMP.settings.volume)
        Assert.Equal(30, _BaseVolMP3)
        _FormMain._ChkB_Mute.Checked = True
        Assert.True(_WMP.settings.mute)
        _FormMini._MI_Mute.PerformClick()
        Assert.False(_WMP.settings.mute)
    End Sub

    <Fact> Public Sub DroppedFilesPlayAtOnceThenThePlaylistGoesOn()
        Env.Start(Nothing, 2)
        _FeedPlay("N")
        Dim _Drop = Wav("drop.wav", 0.2)
        ' _IntrptThr plays the dropped file at once. When it returns, the player is on t1.wav
        ' again, play is on and the interrupt flag is clear.
        Dim _Out = Out(Sub() _IntrptThr(New String() {_Drop}))
        Assert.Contains("drop.wav", _Out)
        Assert.EndsWith("t1.wav", _WMP.URL)
        Assert.True(_InPlay)
        Assert.False(_InIntrpt)

        _PausePlay()                    'ポーズ中のドロップは無視され、ホバーは止まらない
        ' The drag carries the file in FileDrop form with every effect allowed. DragEnter and
        ' DragDrop are both fired with it while paused.
        Dim _E As New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {_Drop}), 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
        Fire(_FormMini, "_Me_DragEnter", _E)
        Fire(_FormMini, "_Me_DragDrop", _E)
        _ResumePlay()
        ' Hover needs _EnbHvr on and the cursor in the middle zone, 120 px in and 5 px down,
        ' before MouseMove.
        _EnbHvr = True
        Cursor.Position = New Point(_FormMini.Left + 120, _FormMini.Top + 5)
        Fire(_FormMini, "All_MouseMove")
        Assert.True(_F3HoverRun)
    End Sub

End Class
