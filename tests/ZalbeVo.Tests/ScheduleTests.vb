Imports System.Data.SQLite

''' <summary>
''' Today's schedule from the scheduler's SQLite files, its popup and spoken entries, and the
''' reserved shutdown with its countdown.
''' </summary>
Public Class ScheduleTests

    ''' <summary>
    ''' In the newer scheduler layout, times are minutes after midnight and a comment may hold text,
    ''' then '|', then a reading.
    ''' </summary>
    Private Const NewSchema As String = "CREATE TABLE 予定データ (開始日 TEXT, 開始時刻 INTEGER, 終了時刻 INTEGER, 開始時動作 INTEGER, 終了時動作 INTEGER, コメント TEXT);" &
        "CREATE TABLE メモデータ (開始日 TEXT, メモNo INTEGER, コメント TEXT)"
    ''' <summary>
    ''' The older layout keeps the day in YMD with a 00:00:00 time appended.
    ''' </summary>
    Private Const OldSchema As String = "CREATE TABLE ScheData (YMD TEXT, Time1 INTEGER, Time2 INTEGER, BeginScd INTEGER, EndScd INTEGER, Remark TEXT);" &
        "CREATE TABLE ScheData2 (YMD TEXT, RqsDt INTEGER, Remark TEXT)"

    Private Shared Function Db(ByVal _File As String, ByVal ParamArray _Sql() As String) As String
        Dim _Dir = Path.Combine(Path.GetTempPath(), "zs" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(_Dir)
        Using _Cn As New SQLiteConnection("Data Source=" & Path.Combine(_Dir, _File))
            _Cn.Open()
            For Each _S In _Sql
                Using _Cmd As New SQLiteCommand(_S, _Cn)
                    _Cmd.Parameters.AddWithValue("@d", Today.ToString("yyyy-MM-dd"))
                    _Cmd.Parameters.AddWithValue("@o", Today.AddDays(1).ToString("yyyy-MM-dd"))
                    _Cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
        Return _Dir
    End Function

    <Fact> Public Sub NewSchemaGivesTodaysTextSpeechAndTheEarliestShutdownOrRestart()
        Env.Start()
        ' The rows are: text with a reading, plain text, an empty text with a reading, two rows
        ' whose actions are 4 or 5, one row for tomorrow, and two memos.
        _ScdPlc = Db("OzScheduler6.sqlite",
            NewSchema,
            "INSERT INTO 予定データ VALUES (@d, 540, 600, 1, 1, '会議|かいぎ'), (@d, 600, 660, 1, 1, '歯医者'), (@d, 700, 720, 1, 1, '|ギター')",
            "INSERT INTO 予定データ VALUES (@d, 1200, 1260, 5, 1, ''), (@d, 1100, 1150, 1, 4, ''), (@o, 60, 70, 4, 1, '明日')",
            "INSERT INTO メモデータ VALUES (@d, 1, '買い物|かいもの'), (@d, 2, '牛乳')")
        Dim _Out = Out(Sub() _ClsDB._GetScdSub())
        ' Entries are shown with ◆ and memos with ◇. The text before '|' is shown, or the reading
        ' when there is no text, and rows with empty comments are left out.
        Assert.Equal("[本日の予定]" & vbNewLine & "◆ 会議" & vbNewLine & "◆ 歯医者" & vbNewLine & "◆ ギター" & vbNewLine &
                     "◇ 買い物" & vbNewLine & "◇ 牛乳" & vbNewLine, _Scd)
        ' The expected speech names かいぎ, 歯医者 and ぎたー and neither memo; ギター is read as ぎたー.
        Assert.Equal("ほんじつのよていわ、かいぎ、歯医者、ぎたー、です。", _ScdP)
        Assert.Contains(_ScdP, _Out)
        ' Among the _Scds items with text, the start minutes are 540, 600 and 700.
        Assert.Equal({540, 600, 700}, _Scds.Where(Function(s) s._Str <> "").Select(Function(s) s._STim))
        ' Action 4 requests shutdown (mode 1) and 5 requests restart (mode 2). An end action uses
        ' the end time and a start action the start time, and the earliest today wins. Here 1150
        ' beats 1200, tomorrow's row is ignored, and the time is stored as hhmm.
        Assert.True(_RqShutDown2)
        Assert.Equal(1910, _ShutDownTime)       '1150分 = 19:10
        Assert.Equal(1, _ShutDownMode)
        ' 09:00 is minute 540, so _ChkTime speaks the first entry's reading.
        Assert.Contains("かいぎ", Out(Sub() _ChkTime(Today.AddHours(9))))
    End Sub

    <Fact> Public Sub OldSchemaGivesTheSameAndANothingRunReservesNothing()
        Env.Start()
        _ScdPlc = Db("OzScheduler.sqlite",
            OldSchema,
            "INSERT INTO ScheData VALUES (@d || ' 00:00:00', 540, 600, 1, 1, 'Dentist|はいしゃ'), (@d || ' 00:00:00', 600, 610, 1, 1, 'plain'), (@d || ' 00:00:00', 620, 630, 1, 1, '|ぎたー')",
            "INSERT INTO ScheData VALUES (@d || ' 00:00:00', 1300, 1320, 1, 5, ''), (@d || ' 00:00:00', 1330, 1400, 4, 1, '')",
            "INSERT INTO ScheData2 VALUES (@d || ' 00:00:00', 1, 'Memo|めも')")
        ' The expected speech has はいしゃ, ぎたー and めも but not 'plain'.
        _ClsDB._GetScdSub()
        Assert.Equal("[本日の予定]" & vbNewLine & "◆ Dentist" & vbNewLine & "◆ plain" & vbNewLine & "◆ ぎたー" & vbNewLine &
                     "◇ Memo" & vbNewLine, _Scd)
        Assert.Equal("ほんじつのよていわ、はいしゃ、ぎたー、めも、です。", _ScdP)
        Assert.Equal(2200, _ShutDownTime)       '1320分 = 22:00 再起動
        ' The restart at end time 1320 comes before the shutdown at start time 1330, so the mode
        ' is 2.
        Assert.Equal(2, _ShutDownMode)

        ' A database with empty tables leaves the text empty and clears the reservation.
        _ScdPlc = Db("OzScheduler.sqlite",
            OldSchema)
        _ClsDB._GetScdSub()
        Assert.Equal("", _Scd)
        Assert.False(_RqShutDown2)
    End Sub

    <Fact> Public Sub StartReadsTheScheduleAndThePopupShowsItUntilClicked()
        ' The folder is made first so the settings file's ScdPlc can name it, and RqScd makes the
        ' start read it.
        Dim _Dir = Db("OzScheduler6.sqlite",
            NewSchema,
            "INSERT INTO メモデータ VALUES (@d, 1, 'ゴミ出し')")
        Env.Start("RqScd=True" & vbLf & "ScdPlc=" & _Dir)
        ' _Scd fills only after the start, so this waits up to 5 s in 100 ms steps.
        For _i = 1 To 50
            If _Scd <> "" Then Exit For
            Threading.Thread.Sleep(100)
        Next
        ' A clock tick shows the popup with the schedule text. Clicking its label hides it, and a
        ' later tick does not show it again.
        Fire(_FormMain, "_Tim_Clock_Tick")
        Assert.True(_FormScd.Visible)
        Assert.Equal("[本日の予定]" & vbNewLine & "◇ ゴミ出し" & vbNewLine, _FormScd._L_4.Text)
        Fire(_FormScd, "_L_4_Click")
        Assert.False(_FormScd.Visible)
        Fire(_FormMain, "_Tim_Clock_Tick")
        Assert.False(_FormScd.Visible)
    End Sub

    <Fact> Public Sub AtTheReservedTimeTheCountdownRunsAndOkOrItsEndRequestsIt()
        Env.Start()
        ' 2230 is 22:30. At 22:29 nothing shows, and at 22:30 the warning opens with its countdown
        ' timer on.
        _RqShutDown = True : _RqShutDown2 = True : _ShutDownTime = 2230 : _ShutDownMode = 1
        _ChkTime(Today.AddHours(22).AddMinutes(29))
        Assert.False(_FormWarn.Visible)
        _ChkTime(Today.AddHours(22).AddMinutes(30))
        Assert.True(_FormWarn.Visible)
        Assert.True(_FormWarn._Tim_ShtDwn.Enabled)
        ' One tick takes five minutes to 4:59, so 300 ticks reach zero.
        Fire(_FormWarn, "_Tim_ShtDwn_Tick")
        Assert.Equal("後4分59秒でシャットダウンします", _FormWarn._L_Warn.Text)
        Assert.Contains("shutdown requested", Out(Sub() _FormWarn._B_OK.PerformClick()))
        Assert.False(_FormWarn.Visible)

        ' With mode 2, ticks 2 to 300 finish the countdown without OK, and its end requests a
        ' restart.
        _ShutDownMode = 2
        Dim _Out = Out(Sub()
                           For _i = 2 To 300
                               Fire(_FormWarn, "_Tim_ShtDwn_Tick")
                           Next
                       End Sub)
        Assert.Contains("restart requested", _Out)
    End Sub

    <Fact> Public Sub CancelStopsTheCountdown()
        Env.Start()
        ' 100 is 01:00, so _ChkTime at 1 h opens the warning. Cancel hides it, stops its timer and
        ' clears _RqShutDown.
        _RqShutDown = True : _RqShutDown2 = True : _ShutDownTime = 100
        _ChkTime(Today.AddHours(1))
        _FormWarn._B_Cnl.PerformClick()
        Assert.False(_FormWarn.Visible)
        Assert.False(_FormWarn._Tim_ShtDwn.Enabled)
        Assert.False(_RqShutDown)
    End Sub

End Class
