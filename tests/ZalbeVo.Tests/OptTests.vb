''' <summary>
''' The settings dialog's own controls and the making of playlists.
''' </summary>
Public Class OptTests

    ''' <summary>
    ''' _UD_Offset clamps what it is given to its range, so 50 reads back as 20 and -50 as -20.
    ''' </summary>
    <Fact> Public Sub UpDownKeepsItsRangeAndInTimeModeValueAndIntTimeInStep()
        Env.Start()
        Dim _UD = _FormOpt._UD_Offset
        _UD.Value = 50
        Assert.Equal(20D, _UD.Value)
        _UD.Value = -50
        Assert.Equal(-20D, _UD.Value)

        Dim _Raised = 0
        ' Counting ValueChanged shows that one IntTime assignment and one Value assignment each
        ' raise the event once, which is why two raises are expected.
        AddHandler _FormOpt._UD_ET_Zn.ValueChanged, Sub(s, e) _Raised += 1
        ' IntTime is hhmmss. 73000 is 07:30:00, so Value becomes 7.5 hours and the text box shows
        ' 07:30. Going the other way, 9.25 hours gives 91500.
        _FormOpt._UD_ET_Zn.IntTime = 73000
        Assert.Equal(7.5D, _FormOpt._UD_ET_Zn.Value)
        Assert.Equal("07:30", _FormOpt._UD_ET_Zn.Controls.OfType(Of TextBox).Single.Text)
        _FormOpt._UD_ET_Zn.Value = 9.25D
        Assert.Equal(91500, _FormOpt._UD_ET_Zn.IntTime)
        Assert.Equal(2, _Raised)
        ' 30 hours is held at the end of the day, so IntTime reads 240000, that is 24:00:00.
        _FormOpt._UD_ET_Zn.Value = 30
        Assert.Equal(240000, _FormOpt._UD_ET_Zn.IntTime)

        ' The end is set to 08:00 first so that a start of 10:30 passes it. The end is then
        ' expected to equal the new start, 103000.
        _FormOpt._UD_ET_Zn.IntTime = 80000
        _FormOpt._UD_ST_Zn.IntTime = 103000     '開始が終了を越えると終了も動く
        Assert.Equal(103000, _FormOpt._UD_ET_Zn.IntTime)
    End Sub

    <Fact> Public Sub FileListShowsTheWantedExtensionsOfTheFolderChosenInTheTree()
        Env.Start()
        Dim _Dir = Path.Combine(_MyPath, "Music")
        Directory.CreateDirectory(Path.Combine(_Dir, "Sub"))
        For Each _F In {"b.MP3", "a.wav", "c.flac", "d.ogg", "e.txt"}
            File.WriteAllText(Path.Combine(_Dir, _F), "")
        Next
        _FormOpt.Show()
        ' Setting OzSelectedDirectory selects the node whose Tag is that folder. The file list
        ' then shows the matching files sorted by name. By default these are mp3 and wav, matched
        ' regardless of case since b.MP3 appears. flac and ogg appear only once their boxes are
        ' checked, and the .txt file is not listed.
        _FormOpt._TV.OzSelectedDirectory = _Dir
        Assert.Equal(_Dir, _FormOpt._TV.SelectedNode.Tag)
        Assert.Equal({"a.wav", "b.MP3"}, _FormOpt._FLB_Title.Items.Cast(Of String))
        _FormOpt._ChkB_Flac.Checked = True
        _FormOpt._ChkB_Ogg.Checked = True
        Assert.Equal({"a.wav", "b.MP3", "c.flac", "d.ogg"}, _FormOpt._FLB_Title.Items.Cast(Of String))
        _FormOpt._TV.OzSelectedDirectory = Path.Combine(_Dir, "Sub")
        ' The empty Sub folder gives an empty list, so the list follows the latest selection.
        Assert.Empty(_FormOpt._FLB_Title.Items)
    End Sub

    <Fact> Public Sub PlaylistIsMadeFromTheFileListAndSavedUnderItsName()
        Env.Start()
        Dim _Dir = Path.Combine(_MyPath, "Music")
        Directory.CreateDirectory(_Dir)
        For Each _F In {"c.mp3", "a.mp3", "b.mp3"}
            File.WriteAllText(Path.Combine(_Dir, _F), "")
        Next
        _FormOpt.Show()
        ' The typed name becomes the saved file name, OzMP3PlayList_New.txt.
        _FormOpt._CbBx_PL_Make.Text = "New"
        _FormOpt._TV.OzSelectedDirectory = _Dir
        _FormOpt._B_Sel_All_Title.PerformClick()
        _FormOpt._B_Add_PL_Make.PerformClick()
        Assert.Equal(3, _PlayListMake.Count)
        _FormOpt._LB_PL_Make.SetSelected(0, True)
        ' Removing the first entry and adding all three again leaves five entries. Sort orders
        ' them by file name and keeps the duplicate b and c.
        _FormOpt._B_Rmv_PL_Make.PerformClick()
        _FormOpt._B_Sel_All_Title.PerformClick()
        _FormOpt._B_Add_PL_Make.PerformClick()
        _FormOpt._B_Sort_PL_Make.PerformClick()
        Assert.Equal({"a.mp3", "b.mp3", "b.mp3", "c.mp3", "c.mp3"}, _PlayListMake.Select(Function(p) Path.GetFileName(p._File)))
        ' Update writes one line per entry and adds the name to the default-playlist combo.
        _FormOpt._B_Upd_PL_Make.PerformClick()
        Assert.Equal(5, File.ReadAllLines(_MyPath & "/PlayList/OzMP3PlayList_New.txt").Length)
        Assert.Contains("New", _FormOpt._CbBx_PL_Dft.Items.Cast(Of String))

        Directory.CreateDirectory(_MyPath & "/Other")
        PlayList("Two", {_Dir & "/a.mp3", _MyPath & "/Other/x.mp3"})
        ' Typing an existing name loads its file. Selecting an entry then moves the tree to that
        ' entry's folder, and the Other folder holds no files, so the file list is empty.
        _FormOpt._CbBx_PL_Make.Text = "Two"
        Assert.Equal(2, _FormOpt._LB_PL_Make.Items.Count)
        _FormOpt._LB_PL_Make.SelectedIndex = 1
        Assert.Equal(_MyPath & "/Other", _FormOpt._TV.OzSelectedDirectory)
        Assert.Empty(_FormOpt._FLB_Title.Items)
    End Sub

End Class
