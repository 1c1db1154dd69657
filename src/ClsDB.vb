' Reads today's schedule entries from a scheduler database found in the folder `_ScdPlc` and turns
' them into three results: display text, a spoken summary, and timed shutdown or reboot requests.
' `_GetScd` starts `_GetScdSub` on a worker thread. `_GetScdSub` resets the shared schedule state,
' picks a database by probing for known file names, and hands off to one of three reader subs. The
' readers differ only in driver, table names and date format. Each reader fills `_WkTxt` and
' `_Scds`, and in its `Finally` sets `_Done` and `_ScdRead`. `_GetScdSub` then builds `_Scd`,
' speaks `_ScdP` and calls `_ReadSDZone`.
Imports System.Data.OleDb

Public Class ClsDB
    ''' <summary>
    ''' Connection string chosen by `_GetScdSub` from whichever database file exists; every reader
    ''' sub opens its connections with it, so it must be set before any of them runs.
    ''' </summary>
    Private _DBStr As String
    ''' <summary>
    ''' Display text built line by line by the readers. Schedule rows are prefixed with "◆ " and
    ''' memo rows with "◇ ". Each reader resets it to empty at the start.
    ''' </summary>
    Private _WkTxt As String
    ''' <summary>
    ''' Spoken text copied from the reader's local accumulator in its `Finally`. Each item ends with
    ''' "、", so "かいぎ、" later becomes part of "ほんじつのよていわ、かいぎ、です。".
    ''' </summary>
    Private _ScdRead As String
    ''' <summary>
    ''' True only when the last reader saw at least one ordinary schedule row or non-blank memo row.
    ''' Rows with only a shutdown or reboot action leave it False.
    ''' </summary>
    Private _Done As Boolean = False
    ''' <summary>
    ''' Holds the two-element array last returned by `_GetKana`: index 0 for display, index 1 for
    ''' reading.
    ''' </summary>
    Private _GK() As String

    ''' <summary>
    ''' Entry point: starts the background read and returns at once, before any data has been read.
    ''' Nothing happens unless `_RqScd` is True and `_ScdPlc` names an existing folder.
    ''' </summary>
    Public Sub _GetScd()
        Try
            ' Both folder checks come before the thread starts, so the worker sub can assume the
            ' folder existed at that moment.
            If _RqScd Then
                If _ScdPlc = "" Then Exit Sub
                If IO.Directory.Exists(_ScdPlc) = False Then Exit Sub
                ' The thread is started and never joined. Results arrive through the shared fields
                ' and the `_TalkScd` call, not through a return value.
                Dim th1 As New Threading.Thread(New Threading.ThreadStart(AddressOf _GetScdSub))
                th1.Start()
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. It resets the state, locates a database file, reads it with the
    ''' matching sub, then publishes the text. Exceptions are logged rather than thrown, because
    ''' nothing on this thread would catch them.
    ''' </summary>
    Public Sub _GetScdSub()
        Dim _Jet As Boolean = False
        Dim _SQLite As Boolean = False
        Try
            ' Clearing these first keeps entries from an earlier run out of today's list. The
            ' readers only ever add to `_Scds`.
            _Scds.Clear()
            _Scd = ""
            _ScdP = ""
            ' Starts at 4800, so the first shutdown or reboot time below that replaces it.
            ' Afterwards only strictly earlier times replace it, so `_TmpDownTime` ends as the
            ' earliest action time seen.
            _TmpDownTime = (80 * 60) + 0      '開始時刻（1分単位）
            _TmpDownMode = 0                  'モードが複数混在する場合はシャットダウン優先とする
            _RqTempDown = False
            ' Files are probed in a fixed order and the first match wins. If several files exist,
            ' the newer SQLite layout is preferred over the older SQLite name and then the `.mdb`
            ' files.
            If IO.File.Exists(_ScdPlc & "\OzScheduler6.sqlite") Then
                '独自バージョンのSQLite
                _DBStr = "Version=3;Data Source=" & _ScdPlc & "\OzScheduler6.sqlite;New=False;Compress=True;"
                ' Only `OzScheduler6.sqlite` sets this flag. `OzScheduler.sqlite` sets neither
                ' flag, so it falls through to `_SQLiteSubOld` in the dispatch below.
                _SQLite = True
            ElseIf IO.File.Exists(_ScdPlc & "\OzScheduler.sqlite") Then
                '独自バージョンのSQLite（暗号化なし）
                _DBStr = "Version=3;Data Source=" & _ScdPlc & "\OzScheduler.sqlite;New=False;Compress=True;"
            ElseIf IO.File.Exists(_ScdPlc & "\OzSchedulerDB4.mdb") Then
                _DBStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _ScdPlc & "\OzSchedulerDB4.mdb"
                _Jet = True
            ElseIf IO.File.Exists(_ScdPlc & "\OzSchedulerDB3.mdb") Then
                _DBStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _ScdPlc & "\OzSchedulerDB3.mdb"
                _Jet = True
            ElseIf IO.File.Exists(_ScdPlc & "\OzSchedulerDB.mdb") Then
                _DBStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _ScdPlc & "\OzSchedulerDB.mdb"
                _Jet = True
            ElseIf IO.File.Exists(_ScdPlc & "\OzSchelerDB.mdb") Then
                _DBStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _ScdPlc & "\OzSchelerDB.mdb"
                _Jet = True
            Else
                ' When no known file exists, the sub leaves here with the state just cleared.
                ' `_ReadSDZone` is not called in that case.
                Exit Sub
            End If
            ' `_Jet` selects the OLE DB reader, `_SQLite` selects the reader for the newer
            ' Japanese-named tables, and anything else uses the older SQLite tables.
            If _Jet Then
                _JetSub()
            ElseIf _SQLite Then
                _SQLiteSubNew()
            Else
                _SQLiteSubOld()
            End If
            ' `_Done` and `_WkTxt` come from the reader just run. Without any ordinary or memo
            ' row, `_Scd` stays empty and nothing is spoken.
            If _Done Then
                _Scd = "[本日の予定]" & vbNewLine & _WkTxt
                If _ScdRead <> "" Then
                    ' Example: `_ScdRead` = "かいぎ、" gives "ほんじつのよていわ、かいぎ、です。". The trailing "、" of
                    ' the last item sits before "です".
                    _ScdP = "ほんじつのよていわ、" & _ScdRead & "です。"
                    _TalkScd(_ScdP)
                End If
            End If
            ' Called whenever a database file was found, even when no text was read or a reader
            ' failed and logged.
            _ReadSDZone()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reads today's rows from the Jet tables `ScheData` and `ScheData2`. It appends display lines
    ''' to `_WkTxt`, spoken items to a local buffer and entries to `_Scds`, and updates the shutdown
    ''' and reboot fields.
    ''' </summary>
    Public Sub _JetSub()
        Dim _FlgSQLite As Boolean
        Dim _WkTxt1 As String = ""
        Dim _BrkPos As Integer
        Dim _WkB4, _WkAf As String

        Try
            '予定を読み取り
            _FlgSQLite = False
            ' Both buffers start empty, because `_WkTxt` is a field that would otherwise keep text
            ' from the previous run.
            _WkTxt = ""
            _WkTxt1 = ""
            ' Each query opens its own connection inside `Using`, so the connection and reader are
            ' disposed even when a row throws.
            Using CN As New OleDbConnection()
                Using CMD As New OleDbCommand()
                    CN.ConnectionString = _DBStr
                    CMD.Connection = CN
                    ' Jet needs the date as a #...# literal, with slashes whatever the culture's
                    ' date separator.
                    CMD.CommandText = "SELECT * FROM ScheData WHERE YMD=#" & Now.ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture) & "# ORDER BY Time1"
                    CN.Open()
                    Using dtrU As OleDbDataReader = CMD.ExecuteReader()
                        While dtrU.Read
                            With dtrU
                                ' `AndAlso` binds tighter than `OrElse`. A row passes when voice
                                ' is allowed and `Remark` is non-blank, or when either action code
                                ' is 4 or more. Action rows are therefore kept even when
                                ' `_AlwVoice` is False.
                                If _AlwVoice AndAlso IsDBNull(!Remark) = False AndAlso Trim(!Remark) <> "" OrElse CInt(!BeginScd) >= 4 OrElse CInt(!EndScd) >= 4 Then
                                    ' Action rows go only to `_Scds` and the shutdown fields. They
                                    ' add no display or spoken text and do not set the done flag.
                                    If CInt(!BeginScd) >= 4 OrElse CInt(!EndScd) >= 4 Then
                                        '予約時間時の動作
                                        _RqTempDown = True
                                        ' A fresh structure per row, so each `_Scds` entry carries
                                        ' its own times and flags.
                                        _WkScd = New _ScdStrc
                                        _WkScd._STim = !Time1     '開始時刻
                                        _WkScd._ETim = !Time2     '終了時刻
                                        _WkScd._Str = ""          '文字列
                                        If CInt(!BeginScd) = 4 Then     'モード
                                            _WkScd._BShtDwn = True
                                            ' Example: a row with `Time1`=540 and action 4, then
                                            ' `Time2`=600 and action 5, gives mode 1 at 540. The
                                            ' reboot at 600 is not earlier, so it changes nothing.
                                            ' A tie keeps the first row read, and rows arrive
                                            ' ordered by `Time1`.
                                            If CInt(!Time1) < _TmpDownTime Then   '開始時刻が早い方を採用
                                                _TmpDownMode = 1            '複数重なっている場合シャットダウンを優先
                                                _TmpDownTime = !Time1
                                            End If
                                        End If
                                        If CInt(!BeginScd) = 5 Then
                                            _WkScd._BRbt = True
                                            If CInt(!Time1) < _TmpDownTime Then
                                                _TmpDownMode = 2
                                                _TmpDownTime = !Time1
                                            End If
                                        End If
                                        ' Begin and end are checked separately, so one row can
                                        ' flag both a begin and an end action. Either time may
                                        ' become the earliest.
                                        If CInt(!EndScd) = 4 Then
                                            _WkScd._EShtDwn = True
                                            If CInt(!Time2) < _TmpDownTime Then
                                                _TmpDownMode = 1
                                                _TmpDownTime = !Time2
                                            End If
                                        End If
                                        If CInt(!EndScd) = 5 Then
                                            _WkScd._ERbt = True
                                            If CInt(!Time2) < _TmpDownTime Then
                                                _TmpDownMode = 2
                                                _TmpDownTime = !Time2
                                            End If
                                        End If
                                        ' An action row whose codes are not exactly 4 or 5 is
                                        ' still added, with all flags False.
                                        _Scds.Add(_WkScd)
                                    Else
                                        '通常の予定
                                        _FlgSQLite = True
                                        ' `Remark` is split at the first "|". Text after it is the
                                        ' spoken part, and text before it is the display part.
                                        _BrkPos = CType(!Remark, String).IndexOf("|")
                                        If _BrkPos > -1 Then
                                            _WkAf = Trim(CType(!Remark, String).Substring(_BrkPos + 1)) '音声読み上げ
                                            If _WkAf <> "" Then
                                                ' Only a non-empty spoken part is queued for speech
                                                ' and gets a `_Scds` entry carrying that text.
                                                _WkTxt1 &= _WkAf & "、"
                                                _WkScd = New _ScdStrc
                                                _WkScd._STim = !Time1     '開始時刻
                                                _WkScd._ETim = !Time2     '終了時刻
                                                _WkScd._Str = _WkAf       '文字列
                                                _WkScd._BShtDwn = False
                                                _WkScd._BRbt = False
                                                _WkScd._EShtDwn = False
                                                _WkScd._ERbt = False
                                                _Scds.Add(_WkScd)
                                            End If
                                            ' Example: "会議|かいぎ" displays "会議" and speaks "かいぎ".
                                            ' When the display part is blank after trimming, no
                                            ' line is added.
                                            If _BrkPos > 0 Then     '表示する必要がある?
                                                _WkB4 = Trim(CType(!Remark, String).Substring(0, _BrkPos)) '予定コメント表示
                                                If _WkB4 <> "" Then _WkTxt &= "◆ " & _WkB4 & vbNewLine
                                            Else
                                                ' A leading "|" leaves no display part, so the
                                                ' spoken text is shown instead. With "|" alone, this
                                                ' adds "◆ " with nothing after it.
                                                _WkTxt &= "◆ " & _WkAf & vbNewLine
                                            End If
                                        Else
                                            ' Without "|", the whole remark is displayed and
                                            ' nothing is spoken or added to `_Scds`.
                                            _WkTxt &= "◆ " & CType(!Remark, String) & vbNewLine
                                        End If
                                    End If
                                End If
                            End With
                        End While
                    End Using
                End Using
            End Using
            'データベースを閉じる
            Using CN As New OleDbConnection()
                ' Second pass over the memo table `ScheData2` for today. Its rows only contribute
                ' text, never shutdown or reboot data.
                Using CMD As New OleDbCommand()
                    CN.ConnectionString = _DBStr
                    CMD.Connection = CN
                    CMD.CommandText = "SELECT * FROM ScheData2 WHERE YMD=#" & Now.ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture) & "# ORDER BY RqsDt"
                    CN.Open()
                    Using dtrU As OleDbDataReader = CMD.ExecuteReader()
                        'データを読み込む
                        While dtrU.Read
                            With dtrU
                                ' Null or blank remarks are skipped. Any other memo row counts
                                ' toward the done flag even if it adds no visible text.
                                If Not (IsDBNull(!Remark) OrElse Trim(!Remark) = "") Then
                                    '＊＊＊開始日が本日で、音声読み上げの項目がある場合*********************************
                                    _FlgSQLite = True
                                    _BrkPos = CType(!Remark, String).IndexOf("|")
                                    If _BrkPos > -1 Then
                                        _WkAf = Trim(CType(!Remark, String).Substring(_BrkPos + 1))
                                        ' Memo text after "|" is spoken but gets no `_Scds` entry,
                                        ' unlike schedule rows.
                                        If _WkAf <> "" Then _WkTxt1 &= _WkAf & "、"
                                        If _BrkPos > 0 Then     '表示する必要がある?
                                            _WkB4 = Trim(CType(!Remark, String).Substring(0, _BrkPos))
                                            If _WkB4 <> "" Then _WkTxt &= "◇ " & _WkB4 & vbNewLine
                                        Else
                                            _WkTxt &= "◇ " & _WkAf & vbNewLine
                                        End If
                                    Else
                                        _WkTxt &= "◇ " & CType(!Remark, String) & vbNewLine
                                    End If
                                End If
                            End With
                        End While
                    End Using
                    '****************************************************************
                End Using
            End Using
        Catch ex As Exception
            ' Errors are logged and not rethrown, so `_GetScdSub` continues with whatever was
            ' gathered before the failure.
            _LogOut(ex)
        Finally
            ' Runs even after an exception, so rows read before a failure are still published
            ' through `_Done` and `_ScdRead`.
            _Done = _FlgSQLite : _ScdRead = _WkTxt1
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as `_JetSub`, using the SQLite driver against the same `ScheData` and `ScheData2`
    ''' table layout.
    ''' </summary>
    Public Sub _SQLiteSubOld()
        Dim _FlgSQLite As Boolean
        Dim _WkTxt1 As String = ""
        Dim _BrkPos As Integer
        Dim _WkB4, _WkAf As String

        Try
            '予定を読み取り
            _FlgSQLite = False
            _WkTxt = ""
            _WkTxt1 = ""
            Using CN As New SQLite.SQLiteConnection()
                Using CMD As New SQLite.SQLiteCommand()
                    CN.ConnectionString = _DBStr
                    CMD.Connection = CN
                    ' Here `YMD` is matched as text in the form "yyyy-MM-dd 00:00:00". It must be
                    ' exact, since this is a string equality, not a date comparison.
                    CMD.CommandText = "SELECT * FROM ScheData WHERE YMD='" & Now.ToString("yyyy-MM-dd") & " 00:00:00' ORDER BY Time1"
                    CN.Open()
                    Using dtrU As SQLite.SQLiteDataReader = CMD.ExecuteReader()
                        While dtrU.Read
                            With dtrU
                                ' Same precedence as the Jet reader: voice-enabled remarks, or any
                                ' row with an action code of 4 or more.
                                If _AlwVoice AndAlso IsDBNull(!Remark) = False AndAlso Trim(!Remark) <> "" OrElse CInt(!BeginScd) >= 4 OrElse CInt(!EndScd) >= 4 Then
                                    If CInt(!BeginScd) >= 4 OrElse CInt(!EndScd) >= 4 Then
                                        '予約時間時の動作
                                        '1:なにもしない, 2:ミュート, 3:サスペンド, 4:シャットダウン, 5:再起動
                                        _RqTempDown = True
                                        _WkScd = New _ScdStrc
                                        _WkScd._STim = !Time1     '開始時刻
                                        _WkScd._ETim = !Time2     '終了時刻
                                        _WkScd._Str = ""          '文字列
                                        If CInt(!BeginScd) = 4 Then     'モード
                                            _WkScd._BShtDwn = True
                                            If CInt(!Time1) < _TmpDownTime Then   '開始時刻が早い方を採用
                                                _TmpDownMode = 1            '複数重なっている場合シャットダウンを優先
                                                _TmpDownTime = !Time1
                                            End If
                                        End If
                                        If CInt(!BeginScd) = 5 Then
                                            _WkScd._BRbt = True
                                            If CInt(!Time1) < _TmpDownTime Then
                                                _TmpDownMode = 2
                                                _TmpDownTime = !Time1
                                            End If
                                        End If
                                        If CInt(!EndScd) = 4 Then
                                            _WkScd._EShtDwn = True
                                            If CInt(!Time2) < _TmpDownTime Then
                                                _TmpDownMode = 1
                                                _TmpDownTime = !Time2
                                            End If
                                        End If
                                        If CInt(!EndScd) = 5 Then
                                            _WkScd._ERbt = True
                                            If CInt(!Time2) < _TmpDownTime Then
                                                _TmpDownMode = 2
                                                _TmpDownTime = !Time2
                                            End If
                                        End If
                                        _Scds.Add(_WkScd)
                                    Else
                                        '通常の予定
                                        _FlgSQLite = True
                                        _BrkPos = CType(!Remark, String).IndexOf("|")
                                        If _BrkPos > -1 Then
                                            _WkAf = Trim(CType(!Remark, String).Substring(_BrkPos + 1)) '音声読み上げ
                                            If _WkAf <> "" Then
                                                _WkTxt1 &= _WkAf & "、"
                                                _WkScd = New _ScdStrc
                                                _WkScd._STim = !Time1     '開始時刻
                                                _WkScd._ETim = !Time2     '終了時刻
                                                _WkScd._Str = _WkAf       '文字列
                                                _WkScd._BShtDwn = False
                                                _WkScd._BRbt = False
                                                _WkScd._EShtDwn = False
                                                _WkScd._ERbt = False
                                                _Scds.Add(_WkScd)
                                            End If
                                            If _BrkPos > 0 Then     '表示する必要がある?
                                                _WkB4 = Trim(CType(!Remark, String).Substring(0, _BrkPos)) '予定コメント表示
                                                If _WkB4 <> "" Then _WkTxt &= "◆ " & _WkB4 & vbNewLine
                                            Else
                                                _WkTxt &= "◆ " & _WkAf & vbNewLine
                                            End If
                                        Else
                                            _WkTxt &= "◆ " & CType(!Remark, String) & vbNewLine
                                        End If
                                    End If
                                End If
                            End With
                        End While
                    End Using
                End Using
            End Using
            'データベースを閉じる
            Using CN As New SQLite.SQLiteConnection()
                Using CMD As New SQLite.SQLiteCommand()
                    CN.ConnectionString = _DBStr
                    CMD.Connection = CN
                    ' The memo query uses the same exact-text date match as the schedule query.
                    CMD.CommandText = "SELECT * FROM ScheData2 WHERE YMD='" & Now.ToString("yyyy-MM-dd") & " 00:00:00' ORDER BY RqsDt"
                    CN.Open()
                    Using dtrU As SQLite.SQLiteDataReader = CMD.ExecuteReader()
                        'データを読み込む
                        While dtrU.Read
                            With dtrU
                                If Not (IsDBNull(!Remark) OrElse Trim(!Remark) = "") Then
                                    '＊＊＊開始日が本日で、音声読み上げの項目がある場合*********************************
                                    _FlgSQLite = True
                                    _BrkPos = CType(!Remark, String).IndexOf("|")
                                    If _BrkPos > -1 Then
                                        ' Same split as the schedule rows: after "|" is spoken,
                                        ' and before it is displayed when non-blank.
                                        _WkAf = Trim(CType(dtrU!Remark, String).Substring(_BrkPos + 1))
                                        If _WkAf <> "" Then _WkTxt1 &= _WkAf & "、"
                                        If _BrkPos > 0 Then     '表示する必要がある?
                                            _WkB4 = Trim(CType(dtrU!Remark, String).Substring(0, _BrkPos))
                                            If _WkB4 <> "" Then _WkTxt &= "◇ " & _WkB4 & vbNewLine
                                        Else
                                            _WkTxt &= "◇ " & _WkAf & vbNewLine
                                        End If
                                    Else
                                        _WkTxt &= "◇ " & CType(!Remark, String) & vbNewLine
                                    End If
                                End If
                            End With
                        End While
                    End Using
                    '****************************************************************
                End Using
            End Using
        Catch ex As Exception
            _LogOut(ex)
        Finally
            ' Publishes partial results even after a logged exception, as in the Jet reader.
            _Done = _FlgSQLite : _ScdRead = _WkTxt1
        End Try
    End Sub


    ''' <summary>
    ''' Reader for the newer database with Japanese table and column names. Instead of splitting
    ''' remarks inline, it delegates splitting to `_GetKana`, whose reading is converted to
    ''' hiragana.
    ''' </summary>
    Public Sub _SQLiteSubNew()
        Dim _FlgSQLite As Boolean
        Dim _WkTxt1 As String = ""
        Dim _WkB4 As String

        Try
            '予定を読み取り
            _FlgSQLite = False
            _WkTxt = ""
            _WkTxt1 = ""
            Using CN As New SQLite.SQLiteConnection()
                Using CMD As New SQLite.SQLiteCommand()
                    CN.ConnectionString = _DBStr
                    CMD.Connection = CN
                    ' Here `開始日` holds only the date text, so "yyyy-MM-dd" must match the stored
                    ' value exactly.
                    CMD.CommandText = "SELECT * FROM 予定データ WHERE 開始日='" & Today.ToString("yyyy-MM-dd") & "' ORDER BY 開始時刻"
                    CN.Open()
                    Using dtrU As SQLite.SQLiteDataReader = CMD.ExecuteReader()
                        While dtrU.Read
                            With dtrU
                                ' Same precedence as the other readers, applied to `コメント` and the
                                ' two action columns.
                                If _AlwVoice AndAlso IsDBNull(!コメント) = False AndAlso Trim(!コメント) <> "" OrElse CInt(!開始時動作) >= 4 OrElse CInt(!終了時動作) >= 4 Then
                                    If CInt(!開始時動作) >= 4 OrElse CInt(!終了時動作) >= 4 Then
                                        '予約時間時の動作
                                        '1:なにもしない, 2:ミュート, 3:サスペンド, 4:シャットダウン, 5:再起動
                                        _RqTempDown = True
                                        _WkScd = New _ScdStrc
                                        _WkScd._STim = !開始時刻     '開始時刻
                                        _WkScd._ETim = !終了時刻     '終了時刻
                                        _WkScd._Str = ""          '文字列
                                        If CInt(!開始時動作) = 4 Then     'モード
                                            _WkScd._BShtDwn = True
                                            If CInt(!開始時刻) < _TmpDownTime Then   '開始時刻が早い方を採用
                                                _TmpDownMode = 1            '複数重なっている場合シャットダウンを優先
                                                _TmpDownTime = !開始時刻
                                            End If
                                        End If
                                        If CInt(!開始時動作) = 5 Then
                                            _WkScd._BRbt = True
                                            If CInt(!開始時刻) < _TmpDownTime Then
                                                _TmpDownMode = 2
                                                _TmpDownTime = !開始時刻
                                            End If
                                        End If
                                        If CInt(!終了時動作) = 4 Then
                                            _WkScd._EShtDwn = True
                                            If CInt(!終了時刻) < _TmpDownTime Then
                                                _TmpDownMode = 1
                                                _TmpDownTime = !終了時刻
                                            End If
                                        End If
                                        If CInt(!終了時動作) = 5 Then
                                            _WkScd._ERbt = True
                                            If CInt(!終了時刻) < _TmpDownTime Then
                                                _TmpDownMode = 2
                                                _TmpDownTime = !終了時刻
                                            End If
                                        End If
                                        _Scds.Add(_WkScd)
                                    Else
                                        '通常の予定
                                        _FlgSQLite = True
                                        ' The display part _GK(0) is shown, and the hiragana
                                        ' reading _GK(1) is spoken.
                                        _GK = _GetKana(CType(!コメント, String))   'コメントから予定コメントと音声読み上げに分離
                                        ' A row whose display part is empty is dropped entirely:
                                        ' it gets no display, no speech and no `_Scds` entry.
                                        If _GK(0) <> "" Then
                                            _WkB4 = _GK(0)
                                            If _WkB4 <> "" Then
                                                _WkTxt &= "◆ " & _WkB4 & vbNewLine
                                                ' The spoken item is the hiragana reading from
                                                ' `_GetKana`, not the raw comment text.
                                                _WkTxt1 &= _GK(1) & "、"
                                                _WkScd = New _ScdStrc
                                                _WkScd._STim = !開始時刻     '開始時刻
                                                _WkScd._ETim = !終了時刻     '終了時刻
                                                ' The `_Scds` entry stores the reading, so anything
                                                ' that speaks this entry later uses hiragana.
                                                _WkScd._Str = _GK(1)         '文字列
                                                _WkScd._BShtDwn = False
                                                _WkScd._BRbt = False
                                                _WkScd._EShtDwn = False
                                                _WkScd._ERbt = False
                                                _Scds.Add(_WkScd)
                                            End If
                                        End If
                                    End If
                                End If
                            End With
                        End While
                    End Using
                End Using
            End Using
            'データベースを閉じる
            Using CN As New SQLite.SQLiteConnection()
                Using CMD As New SQLite.SQLiteCommand()
                    CN.ConnectionString = _DBStr
                    CMD.Connection = CN
                    ' Memo rows are matched on the same plain date text and ordered by memo
                    ' number.
                    CMD.CommandText = "SELECT * FROM メモデータ WHERE 開始日='" & Now.ToString("yyyy-MM-dd") & "' ORDER BY メモNo"
                    CN.Open()
                    Using dtrU As SQLite.SQLiteDataReader = CMD.ExecuteReader()
                        'データを読み込む
                        While dtrU.Read
                            With dtrU
                                ' A non-blank comment sets the done flag even when `_GetKana`
                                ' yields an empty display part.
                                If Not (IsDBNull(!コメント) OrElse Trim(!コメント) = "") Then
                                    '＊＊＊開始日が本日で、音声読み上げの項目がある場合*********************************
                                    _FlgSQLite = True
                                    _GK = _GetKana(CType(!コメント, String))   'コメントから予定コメントと音声読み上げに分離
                                    ' Memo rows in this layout are displayed only. Their reading
                                    ' is never added to the spoken text.
                                    If _GK(0) <> "" Then _WkTxt &= "◇ " & _GK(0) & vbNewLine
                                End If
                            End With
                        End While
                    End Using
                    '****************************************************************
                End Using
            End Using
        Catch ex As Exception
            _LogOut(ex)
        Finally
            ' As in the other readers, the outputs are set from whatever was gathered, even after
            ' an exception.
            _Done = _FlgSQLite : _ScdRead = _WkTxt1
        End Try
    End Sub

    ''' <summary>
    ''' Splits a comment into display text and reading, returned as a two-element array. Index 0 is
    ''' for display and index 1 is a reading converted to hiragana. Callers index both elements, so
    ''' both are always set, to "" at least.
    ''' </summary>
    Public Function _GetKana(ByVal _Src As String) As String()
        Dim rc(1) As String

        Try
            rc(0) = ""
            rc(1) = ""
            ' Empty input returns two empty strings without logging.
            If _Src = "" Then Return rc
            _Src = Trim(_Src)
            If _Src.IndexOf("|") > -1 Then
                ' Example: "|ギターレッスン 14:00" gives display "ギターレッスン 14:00" and reading "ぎたーれっすん
                ' 14:00" after the hiragana step below.
                If _Src.StartsWith("|") Then
                    'パイプで始まる場合 |ギターレッスン 14:00
                    rc(0) = _Src.Substring(1)
                    rc(1) = rc(0)
                Else
                    '通常のURL＆コメント |URL1|を開く
                    '            読み上げ|
                    rc(0) = Trim(_Src.Substring(0, _Src.IndexOf("|")))

                    ' A comment ending in "|" sends the whole comment, minus that final pipe,
                    ' through `JPReverseConv.Main` to get the reading.
                    If _Src.EndsWith("|") Then
                        rc(1) = JPReverseConv.Main(_Src.Substring(0, _Src.Length - 1))       'URL1
                    Else
                        ' Otherwise the reading is everything after the first "|", untrimmed. For
                        ' "a|b|c" the reading is "b|c".
                        rc(1) = _Src.Substring(_Src.IndexOf("|") + 1)
                    End If
                End If
            Else
                ' Without any "|", the comment itself is displayed and `JPReverseConv.Main`
                ' produces the reading.
                rc(0) = _Src
                rc(1) = JPReverseConv.Main(_Src)
            End If
            ' Katakana in the reading becomes hiragana, e.g. "カイギ" becomes "かいぎ". Locale 0 is
            ' passed as the locale ID.
            If rc(1) <> "" Then rc(1) = StrConv(rc(1), VbStrConv.Hiragana, 0)
        Catch ex As Exception
            ' On an exception the partly filled array is still returned, so callers get whatever
            ' was set before the failure.
            _LogOut(ex)
        End Try
        Return rc
    End Function
End Class
