' Drives an options window. _MakeFormOpt copies shared settings into the controls, _B_OK_Click
' copies them back, and Cancel only hides the window, though the random, repeat and 24-hour
' handlers store their flags as soon as they change. Zone entries live in _Itms: picking one in
' _CbBx_Zone_Item sets _SelItm and calls _SetItm to load it, and picking the trailing extra entry
' appends a new entry. Playlist names come from files in the PlayList folder and fill three combo
' boxes, while _PlayListMake and _LB_PL_Make are kept as parallel lists for the playlist being
' built. The _NoWk flag marks the time when controls are being filled from data, so change
' handlers that check it skip side effects.
Imports System.IO

Partial Public Class FormOpt
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------------------------------------
    'フォーム ロード
    '------------------------------------------------------------------------------------------
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
Handles MyBase.Load

        ' Runs when the form first loads; making _FormMain the owner keeps this window above it
        ' and lets it be minimized or closed along with it.
        Try

            'Ownerの設定　ホームの上に来るはず
            Me.Owner = _FormMain

            'Splitter設定 左側列の長さ（巾）
            _SC1.SplitterDistance = 270

            'Zone時刻 UD　トラップ用０設定
            If _Itms.Count = 0 Then
                ' With no zone entries there is nothing for _SetItm to load, so both time controls
                ' start at zero.
                _UD_ST_Zn.IntTime = 0
                _UD_ET_Zn.IntTime = 0
            End If


            '再生リストComboBox Load
            _MakeCbBx_PL()

            'form2 ロードOKフラグ
            _Fm2Rdy = True

        Catch ex As Exception

            ' Errors are logged and swallowed, so a failure leaves the form partly set up rather
            ' than stopping the program.
            _LogOut(ex)

        End Try

    End Sub


    '------------------------------------------------------------------------------------------
    '各種UDや考案のための非表示フォーム
    '------------------------------------------------------------------------------------------
    Public Sub _MakeFormOpt()

        ' Returns at once if a fill is already running. This matters because setting SelectedIndex
        ' below raises _CbBx_Zone_Item_SelectedIndexChanged, which calls _SetItm, and _SetItm can
        ' call back into this method.
        Try

            'データとコントロールの連動がない時
            If _NoWk = True Then Exit Sub

            'データとコントロールの連動がない時
            _NoWk = True


            '全体記憶
            _ChkB_Rand.Checked = _RqRnd
            _ChkB_Rpt_All.Checked = _RqRptAll
            _ChkB_Rpt_Sel.Checked = _RqRptSel

            _ChkB_RqVoice.Checked = _RqVoice
            _ChkB_24H.Checked = _Rq24

            _SB_Alm_Base.Value = _BaseVolAlm

            _ChkB_Tray_Start.Checked = _RqTray
            _ChkB_Title.Checked = _RqTtl
            _ChkB_List.Checked = _RqList
            _ChkB_Top.Checked = _RqTop
            _ChkB_InfWin.Checked = _RqInfWin
            _ChkB_Yotei.Checked = _RqScd
            _ChkB_ShutDown.Checked = _RqShutDown

            _ChkB_Hov.Checked = _EnbHvr
            _ChkB_Flac.Checked = _RqFlac
            _ChkB_Ogg.Checked = _RqOgg


            '標準設定
            _UD_Base_Int_M.Value = _IntvM
            _UD_Offset.Value = _RqOfset
            _TB_Scd_Place.Text = _ScdPlc


            'Zone項目のComboBoxづくり SelectedIndexChanged Event Handlerで AP更新

            _CbBx_Zone_Item.Items.Clear()

            ' The zone list is rebuilt so its indices match _Itms one to one, and the extra entry
            ' appended after the loop sits at index _Itms.Count, which _SetItm treats as a request
            ' for a new entry. Example: with 2 entries, indices 0 and 1 are entries and index 2 is
            ' the extra one.
            If _Itms.Count > 0 Then

                For i As Integer = 0 To _Itms.Count - 1

                    _CbBx_Zone_Item.Items.Add(_Itms(i)._Title)

                Next

                ' Selecting an index raises the change handler, which loads that entry into the
                ' zone controls through _SetItm; with no stored selection the first entry is
                ' shown.
                If _SelItm > -1 Then _CbBx_Zone_Item.SelectedIndex = _SelItm _
                Else _CbBx_Zone_Item.SelectedIndex = 0

            End If

            'Item Zoneへの項目追加,下に新規設定
            _CbBx_Zone_Item.Items.Add("新規設定")


            'アラーム音
            If _AlwVoice = True Then
                ' The voice checkbox can only be changed when _AlwVoice allows it; its checked
                ' state is still set from _RqVoice above.
                _ChkB_RqVoice.Enabled = True
            Else
                _ChkB_RqVoice.Enabled = False
            End If


            '大 小 WindowがSmallならホバーできない
            If _RqInfWin = True Then
                ' Hover can only be toggled while the info window option is on, judged from the
                ' stored _RqInfWin value rather than the checkbox.
                _ChkB_Hov.Enabled = True
            Else
                _ChkB_Hov.Enabled = False
            End If


            'アラーム音 無音 変化
            If _ChkB_RqVoice.Checked = True Then
                ' Uses the same enabling rules as _ChkB_RqVoice_Changed, so both copies must be
                ' kept alike. The alarm volume bar is usable only when change is checked and mute
                ' is not, and the interval box only when the tick change box is checked.
                _ChkB_24H.Enabled = True
                _SB_Alm_Base.Enabled = True
                _B_Test.Enabled = True
                _UD_Base_Int_M.Enabled = True

                _ChkB_Mute_Alm.Enabled = True
                _ChkB_Chg_Alm.Enabled = True

                '音声抑制
                If _ChkB_Mute_Alm.Checked = True Then _SB_Alm.Enabled = False _
                Else If _ChkB_Chg_Alm.Checked = True Then _SB_Alm.Enabled = True _
                Else _SB_Alm.Enabled = False

                'ホームポジションにいる音声間隔分のテロップがOffの時
                _ChkB_Chg_Tick.Enabled = True
                If _ChkB_Chg_Tick.Checked = True Then _UD_Int_M.Enabled = True _
                Else _UD_Int_M.Enabled = False
            Else
                _ChkB_24H.Enabled = False
                _SB_Alm_Base.Enabled = False
                _B_Test.Enabled = False
                _UD_Base_Int_M.Enabled = False

                _SB_Alm.Enabled = False
                _ChkB_Mute_Alm.Enabled = False
                _ChkB_Chg_Alm.Enabled = False

                _ChkB_Chg_Tick.Enabled = False
                _UD_Int_M.Enabled = False
            End If

            ' _ChkB_Yobi holds the value loaded by _SetItm, so the weekday boxes follow the shown
            ' entry's setting.
            If _ChkB_Yobi.Checked = True Then
                _ChkB_Sun.Enabled = True
                _ChkB_Mon.Enabled = True
                _ChkB_Tue.Enabled = True
                _ChkB_Wed.Enabled = True
                _ChkB_Thr.Enabled = True
                _ChkB_Fri.Enabled = True
                _ChkB_Sat.Enabled = True
            Else
                _ChkB_Sun.Enabled = False
                _ChkB_Mon.Enabled = False
                _ChkB_Tue.Enabled = False
                _ChkB_Wed.Enabled = False
                _ChkB_Thr.Enabled = False
                _ChkB_Fri.Enabled = False
                _ChkB_Sat.Enabled = False
            End If


            'ShutDown 予約時間Lableの設定
            If _RqShutDown2 = True Then
                ' Read as a number, the pattern pads to four digits and inserts the colon, so 2230
                ' shows as 22:30 and 930 as 09:30.
                _L_ShutDown.Text = _ShutDownTime.ToString("00:00")
            Else
                _L_ShutDown.Text = ""
            End If
            _L_ShutDown.Visible = _RqShutDown2


            '大 小 Window Small
            If _RqInfWinSmall = True Then
                ' Only the matching radio button is set here; _B_OK_Click reads _RB_InfWin_S back
                ' into _RqInfWinSmall.
                _RB_InfWin_S.Checked = True
            Else
                _RB_InfWin_L.Checked = True
            End If


            '-----------------------------------------------------------------------------
            _NoWk = False


        Catch ex As Exception

            _LogOut(ex)

        End Try

    End Sub


    ''' <summary>
    ''' Loads the entry at _SelItm into the zone controls, or appends a new entry with default
    ''' values when _SelItm is at or past the end of _Itms. The per-entry boxes are cleared first so
    ''' values from the previously shown entry do not carry over.
    ''' </summary>
    Public Sub _SetItm()

        Try

            'アップデートのたびに変更される設定　初期化
            _ChkB_Mute_MP3.Checked = False
            _ChkB_Chg_MP3.Checked = False

            _ChkB_Mute_Alm.Checked = False
            _ChkB_Chg_Alm.Checked = False

            _ChkB_Chg_Tick.Checked = False

            _ChkB_PL_Chg.Checked = False


            '時刻設定デフォルト
            _UD_ST_Zn.IntTime = 0
            _UD_ET_Zn.IntTime = 0


            'Listがアップデートされているとき
            If _SelItm < _Itms.Count Then

                ' Times are packed as HHMMSS integers with zero seconds: a start of 7:30 gives
                ' 7*10000 + 30*100 = 73000.
                _UD_ST_Zn.IntTime = _Itms(_SelItm)._STH * 10000 + _
                                    _Itms(_SelItm)._STM * 100

                _UD_ET_Zn.IntTime = _Itms(_SelItm)._ETH * 10000 + _
                                    _Itms(_SelItm)._ETM * 100


                _ChkB_Mute_MP3.Checked = _Itms(_SelItm)._Mute1
                _ChkB_Chg_MP3.Checked = _Itms(_SelItm)._Mod1
                _SB_MP3.Value = _Itms(_SelItm)._Vol1

                _ChkB_Mute_Alm.Checked = _Itms(_SelItm)._Mute2
                _ChkB_Chg_Alm.Checked = _Itms(_SelItm)._Mod2
                _SB_Alm.Value = _Itms(_SelItm)._Vol2

                _ChkB_Chg_Tick.Checked = _Itms(_SelItm)._ModTic

                _UD_Int_M.Value = _Itms(_SelItm)._IntvM

                _ChkB_Term.Checked = _Itms(_SelItm)._Term

                _ChkB_Yobi.Checked = _Itms(_SelItm)._Yobi
                _ChkB_Sun.Checked = _Itms(_SelItm)._Y1
                _ChkB_Mon.Checked = _Itms(_SelItm)._Y2
                _ChkB_Tue.Checked = _Itms(_SelItm)._Y3
                _ChkB_Wed.Checked = _Itms(_SelItm)._Y4
                _ChkB_Thr.Checked = _Itms(_SelItm)._Y5
                _ChkB_Fri.Checked = _Itms(_SelItm)._Y6
                _ChkB_Sat.Checked = _Itms(_SelItm)._Y7

                _ChkB_PL_Chg.Checked = _Itms(_SelItm)._PLChg
                If _Itms(_SelItm)._PLChg = True Then

                    ' FindStringExact matches the whole name, ignoring case, and returns -1 when
                    ' nothing matches, which leaves no selection.
                    If _CbBx_PL_Zone.Items.Count > 0 AndAlso _
                    _Itms(_SelItm)._PLFile <> "" _
                    Then _CbBx_PL_Zone.SelectedIndex = _CbBx_PL_Zone.FindStringExact(_Itms(_SelItm)._PLFile)

                    _CbBx_PL_Zone.Enabled = True

                Else
                    ' Without a playlist change the combo shows its first name and is disabled for
                    ' this entry.
                    If _CbBx_PL_Zone.Items.Count > 0 Then _CbBx_PL_Zone.SelectedIndex = 0

                    _CbBx_PL_Zone.Enabled = False
                End If

            Else   'Listのアップデートがされていないとき
                ' Assigning Nothing clears the working record before each field gets its default:
                ' volumes 20, interval 30, playlist _DftPL. The title is numbered by the current
                ' count, so with 2 entries the new one is titled with 2 and lands at index 2.
                _WkItm = Nothing
                _WkItm._STH = 0
                _WkItm._STM = 0
                _WkItm._ETH = 0
                _WkItm._ETM = 0
                _WkItm._Mute1 = False
                _WkItm._Mod1 = False
                _WkItm._Vol1 = 20
                _WkItm._ModTic = False
                _WkItm._IntvM = 30
                _WkItm._Mute2 = False
                _WkItm._Mod2 = False
                _WkItm._Vol2 = 20
                _WkItm._Term = False
                _WkItm._PLChg = False
                _WkItm._PLFile = _DftPL
                _WkItm._Title = "設定 " & _Itms.Count.ToString & " :"
                ' After the add, the new entry's index equals _SelItm, so _MakeFormOpt, unless a
                ' fill is already running, rebuilds the list with it at _Itms.Count - 1 and the
                ' extra entry after it.
                _Itms.Add(_WkItm)

                'フォーム設定
                _MakeFormOpt()

                '現在Selected indexの設定
                _CbBx_Zone_Item.SelectedIndex = _Itms.Count - 1

                'checkbox PL Changeがないため
                _CbBx_PL_Zone.Enabled = False

            End If

        Catch ex As Exception

            _LogOut(ex)

        End Try

    End Sub

    '----------------------------------------------------------------
    '再生リスト ComBoBox列挙
    '----------------------------------------------------------------
    Public Sub _MakeCbBx_PL()

        ' Refills all three playlist combos from the file names in the PlayList folder under
        ' _MyPath.
        Try

            _CbBx_PL_Zone.Items.Clear()
            _CbBx_PL_Make.Items.Clear()
            _CbBx_PL_Dft.Items.Clear()


            ' A missing folder makes GetFiles throw; the error is logged and the combos stay
            ' empty.
            Dim Files() As String = Directory.GetFiles(_MyPath & "\PlayList",
                "OzMP3PlayList_*.txt")

            ' Indices are set only when files exist, since setting index 0 on an empty combo would
            ' throw. Setting them raises this form's combo handlers, so the make combo's first
            ' playlist is read through _ReadPlayList and the default combo may switch the current
            ' playlist.
            If Files.Length > 0 Then

                ' Substring(14) drops the 14-character prefix OzMP3PlayList_, and the extension is
                ' already gone, so OzMP3PlayList_Jazz.txt is listed as Jazz.
                For Each AFile As String In Files

                    'ファイル名の抜き出し
                    Dim WkFile = Path.GetFileNameWithoutExtension(AFile) _
                    .Substring(14)

                    'ComboBoxへ追加
                    _CbBx_PL_Zone.Items.Add(WkFile)

                    '作成用ComboBoxへ追加
                    _CbBx_PL_Make.Items.Add(WkFile)

                    'デフォルトPLへ追加
                    _CbBx_PL_Dft.Items.Add(WkFile)

                Next


                '作成用　Indexをセット
                _CbBx_PL_Make.SelectedIndex = 0

                'デフォルト PL フォームOpt設定 
                If _DftPL <> "" Then _CbBx_PL_Dft.Text = _DftPL _
                Else _CbBx_PL_Dft.SelectedIndex = 0


                'Item Zone 再生リスト設定
                If _SelItm > -1 AndAlso _
                _SelItm < _Itms.Count AndAlso _
                _Itms(_SelItm)._PLFile <> "" _
                Then _CbBx_PL_Zone.SelectedIndex =
                _CbBx_PL_Zone.FindStringExact(_Itms(_SelItm)._PLFile) _
                Else _CbBx_PL_Zone.SelectedIndex = 0

            End If

        Catch ex As Exception

            _LogOut(ex)

        End Try

    End Sub

    '-------------------------------------------------------------------------------------------
    '設定変更 OK button
    '-------------------------------------------------------------------------------------------
    Private Sub _B_OK_Click(sender As Object, e As EventArgs) Handles _B_OK.Click

        ' Copies the controls back into the shared settings, the reverse of _MakeFormOpt. Zone
        ' entry controls are not read here; _B_Upd_Item_Zone calls _UpItm for them.
        Try

            _RqRnd = _ChkB_Rand.Checked
            _RqRptAll = _ChkB_Rpt_All.Checked
            _RqRptSel = _ChkB_Rpt_Sel.Checked

            _RqVoice = _ChkB_RqVoice.Checked
            _Rq24 = _ChkB_24H.Checked

            _BaseVolAlm = _SB_Alm_Base.Value

            _RqTray = _ChkB_Tray_Start.Checked
            _RqTtl = _ChkB_Title.Checked
            _RqList = _ChkB_List.Checked
            _RqTop = _ChkB_Top.Checked
            _RqInfWin = _ChkB_InfWin.Checked
            _RqScd = _ChkB_Yotei.Checked
            _RqShutDown = _ChkB_ShutDown.Checked

            _EnbHvr = _ChkB_Hov.Checked
            _RqFlac = _ChkB_Flac.Checked
            _RqOgg = _ChkB_Ogg.Checked

            '大 小 Window Small
            _RqInfWinSmall = _RB_InfWin_S.Checked

            ' The small window is 240 wide and the large one 300; the title label gets the width
            ' minus 110, so 130 or 190.
            If _RqInfWinSmall = True Then _Fm3W = 240 Else _Fm3W = 300
            _TitleW = _Fm3W - 110   'Labelにタイトル長あわせる巾　全体巾-110

            _RqOfset = CInt(_UD_Offset.Value)

            ' The mini window is anchored to the lower right. With _ScrnW 1920 and the large
            ' width, its left edge is 1920 - 300 - 20 = 1600, and a larger _RqOfset lifts it
            ' further above the bottom edge.
            If _FormMini IsNot Nothing Then _FormMini.Bounds = New Rectangle(
            _ScrnW - _Fm3W - 20, _ScrnH - _Fm3H - 10 - _RqOfset, _Fm3W, _Fm3H)


            'アラーム Scd place 
            _ScdPlc = _TB_Scd_Place.Text

            _IntvM = CInt(_UD_Base_Int_M.Value)

            'Form1 top most 表面
            _FormMain.TopMost = _RqTop

            'Form2 close
            Me.Hide()

            '_Tick設定
            _MakTick()

        Catch ex As Exception

            _LogOut(ex)

        End Try

    End Sub

    Private Sub _B_Upd_Item_Zone_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                Handles _B_Upd_Item_Zone.Click

        Try

            _UpItm()

        Catch ex As Exception

            _LogOut(ex)

        End Try

    End Sub

    Private Sub _B_Test_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _B_Test.Click

        Try

            ' The click time is stored in _RqTime and passed to _TalkTime, so the test uses the
            ' current moment.
            _RqTime = Now
            _TalkTime(_RqTime)

        Catch ex As Exception

            _LogOut(ex)

        End Try

    End Sub

    Private Sub _B_Sel_All_Title_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                                        Handles _B_Sel_All_Title.Click

        Try

            For i As Integer = 0 To _FLB_Title.Items.Count - 1
                _FLB_Title.SelectedIndex = i
            Next

        Catch ex As Exception

            _LogOut(ex)

        End Try

    End Sub

    Private Sub _B_Add_PL_Make_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                Handles _B_Add_PL_Make.Click

        Try

            ' Each selected title becomes a full path joined from the list's folder, with _Done
            ' cleared and _Enable set.
            Dim WkDir As String = _FLB_Title.OzDirectory

            For Each idx As Integer In _FLB_Title.SelectedIndices

                _WkPL = Nothing
                _WkPL._Done = False
                _WkPL._Enable = True
                _WkPL._File = WkDir & "\" &
                _FLB_Title.Items(idx).ToString

                ' Adding to _PlayListMake and _LB_PL_Make together keeps them parallel: row i in
                ' the list box is entry i in the data, and removal relies on that.
                _PlayListMake.Add(_WkPL)


                _LB_PL_Make.Items.Add(_WkPL._File)

            Next

        Catch ex As Exception

            _LogOut(ex)

        End Try

    End Sub

    Private Sub _B_Rmv_PL_Make_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                Handles _B_Rmv_PL_Make.Click

        Try

            ' Walking backwards keeps the indices not yet visited valid as items are removed: with
            ' rows 1 and 3 selected out of 5, row 3 goes first, so row 1 still names the same
            ' item.
            For i As Integer = _LB_PL_Make.Items.Count - 1 To 0 Step -1
                If _LB_PL_Make.GetSelected(i) = True Then
                    _PlayListMake.RemoveAt(i)
                    _LB_PL_Make.Items.RemoveAt(i)
                End If
            Next

        Catch ex As Exception

            _LogOut(ex)

        End Try

    End Sub

    Private Sub _B_Sort_PL_Make_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                                            Handles _B_Sort_PL_Make.Click

        Try

            ' Sorting uses the element type's default comparison, so the list box is rebuilt
            ' afterwards to restore the row match with _PlayListMake.
            _PlayListMake.Sort()

            _LB_PL_Make.Items.Clear()

            For i As Integer = 0 To _PlayListMake.Count - 1
                _LB_PL_Make.Items.Add(_PlayListMake(i)._File)
            Next

        Catch ex As Exception

            _LogOut(ex)

        End Try

    End Sub

    Private Sub _B_Upd_PL_Make_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                    Handles _B_Upd_PL_Make.Click

        Try

            'MakePL があること
            If _CbBx_PL_Make.Text <> "" Then

                'Make PL setting
                _MakePL = _CbBx_PL_Make.Text

                'Make PL OutPut
                _PlayListOut(_MakePL, 2)


                'Make PL Cur PL が　同一のとき　MakePL in CurPL Out
                If _MakePL = _CurPL Then _ReadPlayList(_MakePL, 1)


                '再生リストComboBox Load
                If _CbBx_PL_Dft.FindStringExact(_MakePL) = -1 Then _MakeCbBx_PL()

            End If

        Catch ex As Exception

            _LogOut(ex)

        End Try

    End Sub

    Private Sub _B_Cnl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _B_Cnl.Click

        Try

            ' Hides without copying anything back; the controls keep the edits until _MakeFormOpt
            ' refills them.
            Me.Hide()

        Catch ex As Exception

            _LogOut(ex)

        End Try

    End Sub


    '-------------------------------------------------------------------------------------------
    'Folder Select Event Handler
    '-------------------------------------------------------------------------------------------
    Private Sub _B_FBD_Click(sender As Object, e As EventArgs) Handles _B_FBD.Click

        Try

            ' Opens the dialog at the folder already typed, and a Cancel leaves the text
            ' unchanged.
            If _TB_Scd_Place.Text <> "" Then _FBDlg.SelectedPath =
                _TB_Scd_Place.Text

            If _FBDlg.ShowDialog() <> DialogResult.Cancel Then
                _TB_Scd_Place.Text = _FBDlg.SelectedPath
            End If

        Catch ex As Exception

            _LogOut(ex)

        End Try

    End Sub


    '----------------------------------------------------------------
    '再生リスト Make 変更
    '----------------------------------------------------------------
    Private Sub _CbBx_PL_Make_SelectedIndexChanged(ByVal sender As System.Object,
                                            ByVal e As System.EventArgs) _
            Handles _CbBx_PL_Make.TextChanged, _CbBx_PL_Make.SelectedIndexChanged

        Try

            ' Handles both TextChanged and SelectedIndexChanged, so typing runs this on every
            ' keystroke and each partial name reaches _ReadPlayList with mode 2; empty text is
            ' skipped.
            If _CbBx_PL_Make.Text <> "" Then
                _MakePL = _CbBx_PL_Make.Text
                _ReadPlayList(_MakePL, 2)
            End If

        Catch Ex As Exception

            _LogOut(Ex)

        End Try

    End Sub

    '----------------------------------------------------------------
    '再生リスト Default 変更
    '----------------------------------------------------------------
    Private Sub _CbBx_PL_Dft_SelectedIndexChanged(ByVal sender As System.Object,
                                            ByVal e As System.EventArgs) _
            Handles _CbBx_PL_Dft.TextChanged, _CbBx_PL_Dft.SelectedIndexChanged

        Try

            ' _DftPL follows the text at once, but the current playlist is switched only when the
            ' text differs from _CurPL.
            If _CbBx_PL_Dft.Text <> "" Then

                _DftPL = _CbBx_PL_Dft.Text

                'Read PL Out
                If _CurPL <> _DftPL Then

                    ' _CurPL is updated even when _CurPLChg is skipped, which happens while
                    ' _MakeFormOpt fills the controls (_NoWk) or while _InPLChgd is set, so a fill
                    ' does not start a playlist change.
                    _CurPL = _DftPL

                    'Form2 OK Setting
                    'Control Trap防止 PL change
                    If _InPLChgd = False AndAlso _NoWk = False Then _
                    _CurPLChg(_DftPL)

                End If

            End If

        Catch Ex As Exception

            _LogOut(Ex)

        End Try

    End Sub

    Private Sub _CbBx_Zone_Item_SelectedIndexChanged(ByVal sender As System.Object,
                            ByVal e As System.EventArgs) _
    Handles _CbBx_Zone_Item.SelectedIndexChanged

        ' A SelectedIndex of -1, as when the list is cleared, keeps the previous _SelItm; _SetItm
        ' runs either way.
        Try

            'Zone項目をユーザーが選択
            If _CbBx_Zone_Item.SelectedIndex > -1 Then _SelItm =
                                      _CbBx_Zone_Item.SelectedIndex

            '時間帯設定
            _SetItm()

        Catch ex As Exception

            _LogOut(ex)

        End Try

    End Sub


    '-------------------------------------------------------------------------------------------
    'Event handler PlayList関連
    '-------------------------------------------------------------------------------------------
    Private Sub _ChkB_Rand_Changed(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles _ChkB_Rand.CheckedChanged

        Try

            ' Random, repeat all and repeat selected exclude each other: checking one clears the
            ' other two, whose handlers then only store False because those boxes are no longer
            ' checked.
            If _ChkB_Rand.Checked = True Then
                _ChkB_Rpt_All.Checked = False
                _ChkB_Rpt_Sel.Checked = False
            End If
            _RqRnd = _ChkB_Rand.Checked

            ' The main list is redrawn to reflect the new mode. When the form was shown by hover,
            ' _FrmHvr is cleared and the form hides after this one change.
            _FormMain._LB_PL_Cur.Invalidate()

            'hover時 非表示
            If _FrmHvr = True Then
                _FrmHvr = False
                Me.Hide()
            End If


        Catch Ex As Exception

            _LogOut(Ex)

        End Try

    End Sub

    Private Sub _ChkB_Rpt_All_Changed(ByVal sender As Object,
                                ByVal e As System.EventArgs) _
  Handles _ChkB_Rpt_All.CheckedChanged

        Try

            ' Checking repeat all clears the other two modes, as in _ChkB_Rand_Changed, and the
            ' flag is stored at once rather than waiting for OK.
            If _ChkB_Rpt_All.Checked = True Then
                _ChkB_Rand.Checked = False
                _ChkB_Rpt_Sel.Checked = False
            End If
            _RqRptAll = _ChkB_Rpt_All.Checked

            _FormMain._LB_PL_Cur.Invalidate()

            'hover時 非表示
            If _FrmHvr = True Then
                _FrmHvr = False
                Me.Hide()
            End If

        Catch Ex As Exception

            _LogOut(Ex)

        End Try

    End Sub

    Private Sub _ChkB_Rpt_Sel_Changed(ByVal sender As Object,
                                ByVal e As System.EventArgs) _
  Handles _ChkB_Rpt_Sel.CheckedChanged

        Try

            ' Checking repeat selected clears the other two modes in the same way, and the flag is
            ' stored at once.
            If _ChkB_Rpt_Sel.Checked = True Then
                _ChkB_Rand.Checked = False
                _ChkB_Rpt_All.Checked = False
            End If
            _RqRptSel = _ChkB_Rpt_Sel.Checked

            _FormMain._LB_PL_Cur.Invalidate()

            'hover時 非表示
            If _FrmHvr = True Then
                _FrmHvr = False
                Me.Hide()
            End If

        Catch Ex As Exception

            _LogOut(Ex)

        End Try

    End Sub


    '-------------------------------------------------------------------------------------------
    'event handeling 音声 ON OFF 変更
    Private Sub _ChkB_RqVoice_Changed(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles _ChkB_RqVoice.CheckedChanged

        Try

            ' Enables or disables the voice-related controls to match the checkbox, using the same
            ' rules as _MakeFormOpt.
            If _ChkB_RqVoice.Checked = True Then
                _ChkB_24H.Enabled = True
                _SB_Alm_Base.Enabled = True
                _B_Test.Enabled = True
                _UD_Base_Int_M.Enabled = True

                _ChkB_Mute_Alm.Enabled = True
                _ChkB_Chg_Alm.Enabled = True

                '音声抑制
                If _ChkB_Mute_Alm.Checked = True Then _SB_Alm.Enabled = False _
                Else If _ChkB_Chg_Alm.Checked = True Then _SB_Alm.Enabled = True _
                Else _SB_Alm.Enabled = False

                'ホームポジションにいる音声間隔分のテロップがOffの時
                _ChkB_Chg_Tick.Enabled = True
                If _ChkB_Chg_Tick.Checked = True Then _UD_Int_M.Enabled = True _
                Else _UD_Int_M.Enabled = False

            Else
                _ChkB_24H.Enabled = False
                _SB_Alm_Base.Enabled = False
                _B_Test.Enabled = False
                _UD_Base_Int_M.Enabled = False

                _SB_Alm.Enabled = False
                _ChkB_Mute_Alm.Enabled = False
                _ChkB_Chg_Alm.Enabled = False

                _ChkB_Chg_Tick.Enabled = False
                _UD_Int_M.Enabled = False
            End If

        Catch Ex As Exception

            _LogOut(Ex)

        End Try

    End Sub

    Private Sub _ChkB_24H_Changed(ByVal sender As Object, ByVal e As System.EventArgs) _
Handles _ChkB_24H.CheckedChanged

        Try

            ' Stored immediately, so the 24-hour choice takes effect even if the form is
            ' cancelled; _B_OK_Click stores it again.
            _Rq24 = _ChkB_24H.Checked

        Catch Ex As Exception

            _LogOut(Ex)

        End Try

    End Sub



End Class
