''' <summary>
''' The strip (FormMini): click zones, hover seek, what it shows, and its volume items.
''' </summary>
Public Class StripTests

    ''' <summary>
    ''' Puts the cursor _X px into the strip and 5 px down, then fires the click handler, so the
    ''' handler sees a click at that point.
    ''' </summary>
    Private Shared Sub ClickAt(ByVal _X As Integer)
        Cursor.Position = New Point(_FormMini.Left + _X, _FormMini.Top + 5)
        Fire(_FormMini, "All_Click")
    End Sub

    <Fact> Public Sub ZonesAreTheEdgeStripsAndTheMiddleInScreenCoordinates()
        Env.Start()
        Dim _B = _FormMini.Bounds
        ' The zones are 10 px at each end with the rest as the middle, in screen coordinates, and
        ' they follow the strip when it moves.
        Assert.Equal(New Rectangle(_B.Left, _B.Top, 10, _B.Height), _RectL)
        Assert.Equal(New Rectangle(_B.Left + 10, _B.Top, _B.Width - 20, _B.Height), _RectC)
        Assert.Equal(New Rectangle(_B.Right - 10, _B.Top, 10, _B.Height), _RectR)
        _FormMini.Left -= 50
        Assert.Equal(_FormMini.Left, _RectL.Left)
    End Sub

    <Fact> Public Sub AClickInEachZoneDoesItsCommand()
        Env.Start()
        PlayList("Default", {Wav("a.wav", 30), Wav("b.wav", 30), Wav("c.wav", 30)})
        _ReadPlayList("Default", 1)
        _FeedPlay("C")
        ' On the 240 px strip, 235 is in the right zone, 3 in the left zone and 120 in the middle.
        ClickAt(235)                    '右: 次
        Assert.Equal(1, _PlayPos)
        ClickAt(3)                      '左: 前
        Assert.Equal(0, _PlayPos)
        ' At 12 s the track is past the threshold, so the left zone restarts it and stays on entry
        ' 0.
        _SeekPlay(12)
        ClickAt(3)                      '左: 10秒を過ぎていれば頭から
        Assert.Equal(0, _PlayPos)
        Assert.True(_WMP.controls.currentPosition < 1)
        ClickAt(120)                    '中: ポーズ
        Assert.True(_InPause)
        Assert.True(_FormMini._L_Pause.Visible)
        ClickAt(120)                    '中: 再開
        Assert.False(_InPause)
        Assert.Equal(WMPLib.WMPPlayState.wmppsPlaying, _WMP.playState)
    End Sub

    <Fact> Public Sub RestingOnTheMiddleForAMomentSeeksThere()
        Env.Start()
        PlayList("Default", {Wav("a.wav", 30)})
        _ReadPlayList("Default", 1)
        _EnbHvr = True
        _FeedPlay("C")
        Cursor.Position = New Point(_FormMini.Left + 120, _FormMini.Top + 5)
        ' 120 px is 110 px into the 220 px middle, which is half of it. After 20 ticks the track
        ' is still under 5 s, and 10 more move it to about 15 s of 30 s and end the hover.
        Fire(_FormMini, "All_MouseMove")
        For _i = 1 To 20
            Fire(_FormMini, "_Timer_Elapsed")
        Next
        Assert.True(_WMP.controls.currentPosition < 5)
        For _i = 1 To 10
            Fire(_FormMini, "_Timer_Elapsed")
        Next
        Assert.InRange(_WMP.controls.currentPosition, 14.5, 16)
        Assert.False(_F3HoverRun)
    End Sub

    <Fact> Public Sub ShowsTimeAndProgressAndTheColourGoesBackAfterACommand()
        Env.Start()
        PlayList("Default", {Wav("song.wav", 125)})
        _ReadPlayList("Default", 1)
        _FeedPlay("C")
        _SeekPlay(61)
        ' The middle click pauses. After one tick the label is red and shows position and length
        ' as mm:ss, so 61 s of 125 s reads 01:01 / 02:05.
        ClickAt(120)
        Fire(_FormMini, "_Timer_Elapsed")
        Assert.Equal(Color.Red, _FormMini._L_DurTime.ForeColor)
        Assert.Equal("(01:01 / 02:05)", _FormMini._L_DurTime.Text)
        ' The pixels at 60 and 210 of the drawn bitmap are expected to differ.
        Dim _Bar = _BMP_Mrg.GetPixel(10 + 50, 8)
        Dim _Rest = _BMP_Mrg.GetPixel(10 + 200, 8)
        Assert.NotEqual(_Rest, _Bar)
        ' Eight more ticks turn the label back to blue.
        For _i = 1 To 8
            Fire(_FormMini, "_Timer_Elapsed")
        Next
        Assert.Equal(Color.Blue, _FormMini._L_DurTime.ForeColor)
    End Sub

    <Fact> Public Sub VolumeItemsMoveTheVolumeTheWayTheirNamesSay()
        Env.Start()
        _FormMain._HSB_BaseVol.Value = 50
        ' Each item moves the volume by 5 and keeps the scroll bar and the number label in step.
        _FormMini._MI_VolUp.PerformClick()
        Assert.Equal(55, _WMP.settings.volume)
        Assert.Equal(55, _FormMain._HSB_BaseVol.Value)
        _FormMini._MI_VolDn.PerformClick()
        _FormMini._MI_VolDn.PerformClick()
        Assert.Equal(45, _WMP.settings.volume)
        Assert.Equal("45", _FormMain._ChkB_Dis_Mod.Text)
    End Sub

End Class
