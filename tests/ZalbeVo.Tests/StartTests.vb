''' <summary>
''' Start, settings file, playlist files, the main window and the settings dialog.
''' </summary>
Public Class StartTests

    ''' <summary>
    ''' With no settings file, the main window, the tray icon and the strip show. The strip is
    ''' 240×17, 20 px from the right edge and 10 px from the bottom of the screen.
    ''' </summary>
    <Fact> Public Sub StartShowsMainWindowListAndStripOrOnlyTheTrayIcon()
        Env.Start(Nothing, 2)
        Assert.True(_FormMain.Visible)
        Assert.True(_FormMain._NI.Visible)
        Assert.Equal({"t0.wav", "t1.wav"}, _FormMain._LB_PL_Cur.Items.Cast(Of String))
        Assert.True(_FormMini.Visible)
        Assert.Equal(New Rectangle(_ScrnW - 240 - 20, _ScrnH - 17 - 10, 240, 17), _FormMini.Bounds)

        ' With tray mode on and the info windows off, only the tray icon shows. The strip is 300
        ' wide because RqInfWinSmall is off.
        Env.Start("RqTray=True" & vbLf & "RqInfWin=False" & vbLf & "RqInfWinSmall=False")
        Assert.False(_FormMain.Visible)
        Assert.True(_FormMain._NI.Visible)
        Assert.False(_FormMini.Visible)
        Assert.Equal(300, _FormMini.Width)
    End Sub

    <Fact> Public Sub SettingsSurviveWriteAndReadAndAFirstStartGetsDefaults()
        ' A first start gives repeat-all, a 30-minute interval and the Default playlist.
        Env.Start()
        Assert.True(_RqRptAll)
        Assert.Equal(30, _IntvM)
        Assert.Equal("Default", _CurPL)

        _RqRnd = True : _RqRptAll = False : _RqVoice = True : _Rq24 = False : _RqTop = True
        _BaseVolAlm = 70 : _BaseVolMP3 = 35 : _IntvM = 15 : _RqOfset = -5
        _ScdPlc = "C:\Sched" : _DftPL = "Jazz" : _CurPL = "Rock"
        ' Setting _WkItm to Nothing first clears every field before the few test values are set.
        _WkItm = Nothing : _WkItm._STH = 7 : _WkItm._ETM = 45 : _WkItm._Y3 = True : _WkItm._PLFile = "Jazz" : _WkItm._Title = "設定 0 :"
        _Itms.Clear() : _Itms.Add(_WkItm)
        ' _IniOut writes the values. They are then changed, so only _IniIn reading the file can
        ' restore them.
        _IniOut()
        _RqRnd = False : _IntvM = 0 : _ScdPlc = "" : _Itms.Clear()

        _IniIn()
        Assert.True(_RqRnd)
        Assert.False(_RqRptAll)
        Assert.True(_RqVoice)
        Assert.False(_Rq24)
        Assert.True(_RqTop)
        Assert.Equal({70, 35, 15, -5}, {_BaseVolAlm, _BaseVolMP3, _IntvM, _RqOfset})
        Assert.Equal({"C:\Sched", "Jazz", "Rock"}, {_ScdPlc, _DftPL, _CurPL})
        ' The zone read back must equal the written one in every field.
        Assert.Equal(_WkItm, Assert.Single(_Itms))
    End Sub

    <Fact> Public Sub PlaylistsKeepEntriesAndFlagsAndAMissingOneReadsEmpty()
        Env.Start()
        _FormOpt.Show()
        ' Mode 1 is the current playlist, listed by file name in the main window. Mode 2 is the
        ' playlist being made, listed by full path in the dialog.
        For Each _Mode In {1, 2}
            Dim _PL = If(_Mode = 1, _PlayListCur, _PlayListMake)
            _PL.Clear()
            _PL.Add(New _PLStrc With {._File = "/m/a.mp3", ._Enable = True})
            ' A space in the path and both flags set check that names and flags survive the round
            ' trip.
            _PL.Add(New _PLStrc With {._File = "/m/b c.mp3", ._Enable = False, ._Done = True})
            _PL.Add(New _PLStrc With {._File = "/m/d.wav", ._Enable = True, ._Done = True})
            Dim _Want = _PL.ToArray
            _PlayListOut("Keep", _Mode)
            _PL.Clear()
            _ReadPlayList("Keep", _Mode)
            Assert.Equal(_Want, _PL.ToArray)
        Next
        Assert.Equal({"a.mp3", "b c.mp3", "d.wav"}, _FormMain._LB_PL_Cur.Items.Cast(Of String))
        Assert.Equal({"/m/a.mp3", "/m/b c.mp3", "/m/d.wav"}, _FormOpt._LB_PL_Make.Items.Cast(Of String))

        ' A playlist name with no file reads as empty and empties the main list.
        _ReadPlayList("Nothing here", 1)
        Assert.Empty(_PlayListCur)
        Assert.Equal(0, _FormMain._LB_PL_Cur.Items.Count)
    End Sub

    <Fact> Public Sub CloseBoxHidesToTrayAndMainScreenOrTrayIconBringItBack()
        Env.Start()
        ' Closing hides the main window without disposing it and shows the strip. Restore on the
        ' strip, or clicking the tray icon, brings the window back.
        _FormMain.Close()
        Assert.False(_FormMain.IsDisposed)
        Assert.False(_FormMain.Visible)
        Assert.True(_FormMini.Visible)

        _FormMini._MI_Restore.PerformClick()
        Assert.True(_FormMain.Visible)
        Assert.False(_FormMini.Visible)

        _FormMain.Close()
        Fire(_FormMain, "_NI_Click")
        Assert.True(_FormMain.Visible)
    End Sub

    <Fact> Public Sub EndStopsRestoresVolumeHidesTrayIconSavesAndEnds()
        Env.Start(Nothing, 1)
        _FeedPlay("C")
        ' _SetVol changes the device volume. End must put back the levels saved at start, with
        ' right in the high word and left in the low word.
        _SetVol(100, 200)
        _RqRnd = True
        ' End stops play, hides the tray icon, writes the settings file with the changed _RqRnd
        ' and closes every form.
        Dim _Out = Out(Sub() _FormMini._MI_End.PerformClick())
        Assert.False(_InPlay)
        Assert.Equal(WMPLib.WMPPlayState.wmppsStopped, _WMP.playState)
        Dim _V As UInteger
        WinMM.waveOutGetVolume(IntPtr.Zero, _V)
        Assert.Equal((CUInt(_OrgVolR) << 16) Or CUInt(_OrgVolL), _V)
        Assert.NotEqual((100UI << 16) Or 200UI, _V)
        Assert.False(_FormMain._NI.Visible)
        Assert.Contains("RqRnd=True", File.ReadAllText(_MyPath & "/OzMP3.ini"))
        Assert.Empty(Application.OpenForms)
    End Sub

    <Fact> Public Sub SettingsOpenWithTheCurrentValuesOkAppliesAndCancelCloses()
        Env.Start()
        ' The dialog opens showing current values, so _RqRnd set here shows checked and the
        ' repeat-all box shows unchecked.
        _RqRnd = True
        _FormMain._B_Opt.PerformClick()
        Assert.True(_FormOpt.Visible)
        Assert.True(_FormOpt._ChkB_Rand.Checked)
        Assert.False(_FormOpt._ChkB_Rpt_All.Checked)

        _FormOpt._ChkB_Top.Checked = True
        _FormOpt._ChkB_Yotei.Checked = True
        _FormOpt._UD_Base_Int_M.Value = 20
        ' OK applies the boxes: Yotei sets _RqScd, the interval sets _IntvM, and Top makes the
        ' main window topmost.
        _FormOpt._B_OK.PerformClick()
        Assert.False(_FormOpt.Visible)
        Assert.True(_RqScd)
        Assert.Equal(20, _IntvM)
        Assert.True(_FormMain.TopMost)

        _FormMain._B_Opt.PerformClick()
        _FormOpt._UD_Base_Int_M.Value = 45
        ' Cancel closes without applying, so _IntvM stays 20.
        _FormOpt._B_Cnl.PerformClick()
        Assert.False(_FormOpt.Visible)
        Assert.Equal(20, _IntvM)
    End Sub

    <Fact> Public Sub WindowOptionsChangeTheMainWindowAndTheStrip()
        Env.Start()
        _FormMain._B_Opt.PerformClick()
        ' The title and list boxes act before OK: the border goes and the list hides.
        _FormOpt._ChkB_Title.Checked = False
        _FormOpt._ChkB_List.Checked = False
        Assert.Equal(FormBorderStyle.None, _FormMain.FormBorderStyle)
        Assert.False(_FormMain._LB_PL_Cur.Visible)

        _FormOpt._RB_InfWin_L.Checked = True
        _FormOpt._UD_Offset.Value = 12
        _FormOpt._ChkB_InfWin.Checked = False
        _FormOpt._B_OK.PerformClick()
        ' The strip is expected at 300×17, 20 px from the right edge and 10 + 12 px from the
        ' bottom because of the offset. Turning the info window off hides it.
        Assert.Equal(New Rectangle(_ScrnW - 300 - 20, _ScrnH - 17 - 10 - 12, 300, 17), _FormMini.Bounds)
        Assert.False(_FormMini.Visible)
    End Sub

    <Fact> Public Sub ChoosingTheDefaultPlaylistMakesItCurrent()
        Env.Start(Nothing, 1)
        PlayList("Other", {"/m/x.mp3", "/m/y.mp3"})
        _FormMain._B_Opt.PerformClick()
        ' Choosing a default playlist makes it current at once and reloads the main list.
        _FormOpt._CbBx_PL_Dft.Text = "Other"
        Assert.Equal("Other", _CurPL)
        Assert.Equal({"x.mp3", "y.mp3"}, _FormMain._LB_PL_Cur.Items.Cast(Of String))
    End Sub

End Class
