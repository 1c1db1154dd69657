''' <summary>
''' The spoken time signal, the zones and the clock's minutes.
''' </summary>
Public Class TimeTests

    ''' <summary>
    ''' A fixed Tuesday, so the day before is a Monday.
    ''' </summary>
    Private Shared ReadOnly _Tue As New Date(2026, 12, 15)

    ''' <summary>
    ''' Splits two hhmm numbers into fields, so 2230 gives hour 22 and minute 30.
    ''' </summary>
    Private Shared Function Zone(ByVal _From As Integer, ByVal _To As Integer) As _ItmStrc
        Return New _ItmStrc With {._STH = _From \ 100, ._STM = _From Mod 100, ._ETH = _To \ 100, ._ETM = _To Mod 100, ._Title = "z"}
    End Function

    <Fact> Public Sub TimeIsSpokenIn12Or24HourFormAtTheTimeSignalVolume()
        Env.Start()
        _BaseVolAlm = 40
        _Rq24 = False
        ' The 12-hour form speaks 15:05 as 午後3時5分 and midnight as 午前0時, at _BaseVolAlm's volume.
        Assert.Contains("(volume 40): 午後3時5分です", Out(Sub() _TalkTime(_Tue.AddHours(15).AddMinutes(5))))
        Assert.Contains("午前0時です", Out(Sub() _TalkTime(_Tue)))
        _Rq24 = True
        Assert.Contains("15時5分です", Out(Sub() _TalkTime(_Tue.AddHours(15).AddMinutes(5))))
        _FormMain._B_Opt.PerformClick()
        _FormOpt._TC_Setting.SelectedTab = _FormOpt._TP_Opt
        _FormOpt._ChkB_RqVoice.Checked = True
        ' With voice on, the Test button on the options tab speaks.
        Assert.Contains("SpVoice.Speak", Out(Sub() _FormOpt._B_Test.PerformClick()))
    End Sub

    <Fact> Public Sub TheIntervalDecidesWhichMinutesSpeak()
        Env.Start()
        _RqVoice = True
        _IntvM = 30
        ' With a 30-minute interval, 10:30 is spoken and 10:45 is not. With voice off, 11:00 is
        ' silent.
        Assert.Contains("10時30分", Out(Sub() _ChkTime(_Tue.AddHours(10).AddMinutes(30))))
        Assert.Equal("", Out(Sub() _ChkTime(_Tue.AddHours(10).AddMinutes(45))))
        _RqVoice = False
        Assert.Equal("", Out(Sub() _ChkTime(_Tue.AddHours(11))))
    End Sub

    <Fact> Public Sub AZoneChangesVolumesIntervalAndPlaylistAndIsLiftedWhenLeft()
        Env.Start()
        PlayList("Night", {"/m/n.mp3"})
        _RqVoice = True
        _BaseVolMP3 = 50
        ' Within 22:00–23:00 the zone sets music to 20 and the signal to 70, with a 15-minute
        ' interval and the Night playlist, and it checks the mode box.
        Dim _Z = Zone(2200, 2300)
        _Z._Mod1 = True : _Z._Vol1 = 20 : _Z._Mod2 = True : _Z._Vol2 = 70
        _Z._ModTic = True : _Z._IntvM = 15 : _Z._PLChg = True : _Z._PLFile = "Night"
        _Itms.Add(_Z)
        Dim _Out = Out(Sub() _ChkTime(_Tue.AddHours(22).AddMinutes(15)))
        Assert.Contains("(volume 70): 22時15分", _Out)
        Assert.Equal(20, _WMP.settings.volume)
        Assert.True(_FormMain._ChkB_Dis_Mod.Checked)
        Assert.Equal("Night", _CurPL)
        Assert.Equal({"n.mp3"}, _FormMain._LB_PL_Cur.Items.Cast(Of String))

        ' Leaving the zone brings back the base volume of 50 and clears the mode box.
        _ChkTime(_Tue.AddHours(23))
        Assert.Equal(50, _WMP.settings.volume)
        Assert.False(_FormMain._ChkB_Dis_Mod.Checked)

        ' A muting zone silences the signal and mutes the player, and both lift at 23:00.
        _Itms(0) = New _ItmStrc With {._STH = 22, ._ETH = 23, ._Mute1 = True, ._Mute2 = True}
        Assert.Equal("", Out(Sub() _ChkTime(_Tue.AddHours(22))))
        Assert.True(_WMP.settings.mute)
        _ChkTime(_Tue.AddHours(23))
        Assert.False(_WMP.settings.mute)
    End Sub

    <Fact> Public Sub AZoneWithWeekdaysHoldsOnlyOnThemAndItsEndEndsTheProgram()
        Env.Start()
        Dim _Z = Zone(800, 900)
        ' Only _Y2 is set, so the mute holds on the Monday but not on the Tuesday.
        _Z._Mute1 = True : _Z._Yobi = True : _Z._Y2 = True          '月曜のみ
        _Itms.Add(_Z)
        _ChkTime(_Tue.AddHours(8).AddMinutes(30))
        Assert.False(_WMP.settings.mute)
        _ChkTime(_Tue.AddDays(-1).AddHours(8).AddMinutes(30))
        Assert.True(_WMP.settings.mute)

        ' Entering a zone with _Term ends the program.
        _Itms.Add(New _ItmStrc With {._STH = 12, ._ETH = 13, ._Term = True})
        _ChkTime(_Tue.AddHours(12))
        Assert.True(_Terminate)
        Assert.Empty(Application.OpenForms)
    End Sub

    <Fact> Public Sub ANewZoneUpdatedOnTheTabIsKeptThroughTheSettingsFile()
        Env.Start()
        _FormMain._B_Opt.PerformClick()
        _FormOpt._TC_Setting.SelectedTab = _FormOpt._TP_Opt
        _FormOpt._CbBx_Zone_Item.SelectedIndex = _FormOpt._CbBx_Zone_Item.Items.Count - 1    '新規設定
        Assert.Single(_Itms)
        ' 073000 and 093000 become 7:30 and 9:30. The Sunday box sets _Y1 and leaves _Y7 off, and
        ' the music volume of 40 goes to _Vol1 with _Mod1 set.
        _FormOpt._UD_ST_Zn.IntTime = 73000
        _FormOpt._UD_ET_Zn.IntTime = 93000
        _FormOpt._ChkB_Chg_MP3.Checked = True
        _FormOpt._SB_MP3.Value = 40
        _FormOpt._ChkB_Yobi.Checked = True
        _FormOpt._ChkB_Sun.Checked = True
        _FormOpt._B_Upd_Item_Zone.PerformClick()
        ' The zone must survive writing and reading the settings file.
        _IniOut()
        _Itms.Clear()
        _IniIn()
        Dim _I = Assert.Single(_Itms)
        Assert.Equal({7, 30, 9, 30, 40}, {_I._STH, _I._STM, _I._ETH, _I._ETM, _I._Vol1})
        Assert.True(_I._Mod1 AndAlso _I._Yobi AndAlso _I._Y1 AndAlso Not _I._Y7)
        Assert.Equal("設定 0 :", _I._Title)
    End Sub

End Class
