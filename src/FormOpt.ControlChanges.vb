' Handles the change events of the options form's controls. Each handler copies a checkbox, radio
' button or scroll bar state into form-level fields such as _RqTray, _RqOgg or _ItmVolMP3, and
' enables or disables dependent controls to match. Some handlers act at once: _ChkB_Top sets
' _FormMain.TopMost, the flac and ogg boxes rebuild the extension filter of _FLB_Title, the folder
' tree gives _FLB_Title its directory, and the radio buttons resize _FormMini. The playlist list
' box accepts dropped files, appends them to _PlayListMake and writes the playlist through
' _PlayListOut. Every handler wraps its body in Try and passes any exception to _LogOut, so no
' failure leaves the event handler.
Option Strict On
Option Explicit On

Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports System.IO
Imports OzFileLB
Imports OzUD

Partial Public Class FormOpt
    Inherits System.Windows.Forms.Form

#Region "_ChkB_Tray_Start_Checked_Chg:スタート時トレイするか?"
    ''' <summary>
    ''' Only records the choice in _RqTray; no control is changed here.
    ''' </summary>
    Private Sub _ChkB_Tray_Start_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles _ChkB_Tray_Start.CheckedChanged
        Try
            _RqTray = _ChkB_Tray_Start.Checked
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "_ChkB_Title_Checked_Chg:曲名表示するか?"
    Private Sub _ChkB_Title_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles _ChkB_Title.CheckedChanged
        Try
            ' The flag is updated before _StyleChg is called, so any read of _RqTtl inside that
            ' call gets the new state.
            _RqTtl = _ChkB_Title.Checked
            _StyleChg()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "_ChkB_List_Checked_Chg:リスト表示するか?"
    Private Sub _ChkB_List_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles _ChkB_List.CheckedChanged
        Try
            ' The same order as the title box: store _RqList first, then call _StyleChg.
            _RqList = _ChkB_List.Checked
            _StyleChg()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "_ChkB_Top_Checked_Chg:最前面表示するか?"
    Private Sub _ChkB_Top_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles _ChkB_Top.CheckedChanged
        Try
            ' The setting is applied to _FormMain right away as well as being stored in _RqTop.
            _RqTop = _ChkB_Top.Checked
            _FormMain.TopMost = _RqTop
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "_ChkB_InfWin_Checked_Chg:情報ウインドウ表示するか?"
    Private Sub _ChkB_InfWin_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles _ChkB_InfWin.CheckedChanged
        Try
            '■ 情報ウインドウ表示する?
            If _ChkB_InfWin.Checked Then
                _ChkB_Hov.Enabled = True
            Else
                _ChkB_Hov.Enabled = False
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "_ChkB_Flac_Checked_Chg:flac表示するか?"
    Private Sub _ChkB_Flac_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles _ChkB_Flac.CheckedChanged
        Try
            _RqFlac = _ChkB_Flac.Checked
            '■ mp3・flac・ogg表示
            If _RqOgg Then
                If _RqFlac Then
                    '■MP3・WV・MID・WMA・FLAC・OGG
                    _FLB_Title.OzExtensions = _
                        New String() {".mp3", ".wav", ".mid", ".wma", ".flac", ".ogg"}
                Else
                    '■MP3・WV・MID・WMA・OGG
                    _FLB_Title.OzExtensions = _
                        New String() {".mp3", ".wav", ".mid", ".wma", ".ogg"}
                End If
            Else
                '■ oggが未チェックなら
                If _RqFlac Then
                    _FLB_Title.OzExtensions = _
                        New String() {".mp3", ".wav", ".mid", ".wma", ".flac"}
                Else
                    _FLB_Title.OzExtensions = _
                        New String() {".mp3", ".wav", ".mid", ".wma"}
                End If
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "_ChkB_Ogg_Checked_Chg:Ogg表示するか?"
    Private Sub _ChkB_Ogg_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles _ChkB_Ogg.CheckedChanged
        Try
            _RqOgg = _ChkB_Ogg.Checked
            '■ mp3・flac・ogg表示
            If _RqOgg Then
                If _RqFlac Then
                    '■MP3・WV・MID・WMA・FLAC・OGG
                    _FLB_Title.OzExtensions = _
                        New String() {".mp3", ".wav", ".mid", ".wma", ".flac", ".ogg"}
                Else
                    '■MP3・WV・MID・WMA・OGG
                    _FLB_Title.OzExtensions = _
                        New String() {".mp3", ".wav", ".mid", ".wma", ".ogg"}
                End If
            Else
                '■ oggが未チェックなら
                If _RqFlac Then
                    _FLB_Title.OzExtensions = _
                        New String() {".mp3", ".wav", ".mid", ".wma", ".flac"}
                Else
                    _FLB_Title.OzExtensions = _
                        New String() {".mp3", ".wav", ".mid", ".wma"}
                End If
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "_ChkB_Mute_MP3_Checked_Chg:MP3ミュートするか?"
    Private Sub _ChkB_Mute_MP3_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles _ChkB_Mute_MP3.CheckedChanged
        Try
            '■ MP3ミュートするか?
            If _ChkB_Mute_MP3.Checked Then
                _ChkB_Chg_MP3.Checked = False
                _SB_MP3.Enabled = False
            Else
                ' When mute is turned off, the slider follows _ChkB_Chg_MP3. This branch also runs
                ' when _ChkB_Chg_MP3_Changed clears mute, and at that point the change box is
                ' already checked, so the slider is enabled.
                If _ChkB_Chg_MP3.Checked Then
                    _SB_MP3.Enabled = True
                Else
                    _SB_MP3.Enabled = False
                End If
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "_ChkB_Mute_Alm_Checked_Chg:時報ミュートするか?"
    Private Sub _ChkB_Mute_Alm_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles _ChkB_Mute_Alm.CheckedChanged
        Try
            ' ■時報ミュートするか?
            If _ChkB_Mute_Alm.Checked Then
                _ChkB_Chg_Alm.Checked = False
                _SB_Alm.Enabled = False
            Else
                If _ChkB_Chg_Alm.Checked Then
                    _SB_Alm.Enabled = True
                Else
                    _SB_Alm.Enabled = False
                End If
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "_ChkB_Chg_MP3_Checked_Chg:MP3ボリュームを自動で変更するか?"
    Private Sub _ChkB_Chg_MP3_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles _ChkB_Chg_MP3.CheckedChanged
        Try
            '■ MP3ボリュームを自動で変更するか?
            If _ChkB_Chg_MP3.Checked Then
                _ChkB_Mute_MP3.Checked = False
                _SB_MP3.Enabled = True
            Else
                _SB_MP3.Enabled = False
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "_ChkB_Chg_Alm_Checked_Chg:時報ボリュームを自動で変更するか?"
    Private Sub _ChkB_Chg_Alm_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles _ChkB_Chg_Alm.CheckedChanged
        Try
            '■ 時報ボリュームを自動で変更するか?
            If _ChkB_Chg_Alm.Checked Then
                _ChkB_Mute_Alm.Checked = False
                _SB_Alm.Enabled = True
            Else
                _SB_Alm.Enabled = False
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "_ChkB_Chg_Tick_Checked_Chg:Tickをミリ秒扱いで設定するか?"
    Private Sub _ChkB_Chg_Tick_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles _ChkB_Chg_Tick.CheckedChanged
        Try
            '■ Tickをミリ秒扱いで設定するか?
            If _ChkB_Chg_Tick.Checked Then
                _UD_Int_M.Enabled = True
            Else
                _UD_Int_M.Enabled = False
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "_ChkB_Yobi_Checked_Chg:曜日設定するか?"
    Private Sub _ChkB_Yobi_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles _ChkB_Yobi.CheckedChanged
        Try
            ' ■曜日設定するか?
            If _ChkB_Yobi.Checked Then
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
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "_ChkB_PL_Chg_Checked_Chg:ＰＬチェンジするか?"
    Private Sub _ChkB_PL_Chg_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles _ChkB_PL_Chg.CheckedChanged
        Try
            '■ ＰＬチェンジするか?
            If _ChkB_PL_Chg.Checked Then
                _CbBx_PL_Zone.Enabled = True
            Else
                _CbBx_PL_Zone.Enabled = False
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "_RB_InfWin_Changed:情報ウインドウサイズ変更"
    Private Sub _RB_InfWin_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles _RB_InfWin_S.CheckedChanged, _RB_InfWin_L.CheckedChanged
        Try
            ' Both radio buttons share this handler, and each toggle raises CheckedChanged twice:
            ' once for the button losing its check and once for the one gaining it. The guard lets
            ' only the newly checked button through, so the resize runs once.
            If (CType(sender, RadioButton).Checked) Then
                _RqInfWinSmall = _RB_InfWin_S.Checked
                If _RqInfWinSmall Then
                    ' Example: small gives _Fm3W 240 and _TitleW 240 - 110 = 130; large gives 300
                    ' and 190.
                    _Fm3W = 240
                Else
                    _Fm3W = 300
                End If

                _TitleW = _Fm3W - 110
                '■ 以下リサイズ
                If _FormMini IsNot Nothing Then
                    _FormMini.Bounds = _
                        New Rectangle(_ScrnW - _Fm3W - 20, _ScrnH - _Fm3H - 10 - _RqOfset, _Fm3W, _Fm3H)
                End If
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "フォルダ選択したなら"
    ''' <summary>
    ''' フォルダ選択したなら
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _TV_DirectoryChanged(ByVal sender As Object, ByVal e As OzDirTV.OzDirectoryChangedEventArgs) Handles _TV.OzDirectoryChanged
        Try
            ' When the tree reports a link, the link's target directory is listed instead of the
            ' selected node's path.
            If e.DirectoryLink Then
                _FLB_Title.OzDirectory = e.LinkDirectory
            Else
                _FLB_Title.OzDirectory = e.SelectedDirectory
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "＊プレイリスト作るリスト選択したなら"
    Private Sub _LB_PL_Make_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _LB_PL_Make.SelectedIndexChanged
        Try
            ' Path.GetDirectoryName strips the file name, so C:\Music\a.mp3 gives C:\Music. If the
            ' selection is cleared, SelectedIndex is -1 and the Items lookup throws, which ends in
            ' _LogOut.
            Dim _Dir = Path.GetDirectoryName(_LB_PL_Make.Items(_LB_PL_Make.SelectedIndex).ToString)
            ' The tree is moved only when the folder differs from the previous selection's, so
            ' stepping through files of one folder does not navigate again. The drive is set
            ' before the directory and is taken from the first character of the path, e.g. C.
            If _Dir <> _PrvDir Then
                _TV.OzSelectedDrive = _Dir.Substring(0, 1)
                _TV.OzSelectedDirectory = _Dir
            End If
            ' _PrvDir is updated even when the tree was not moved, so it always holds the folder
            ' of the latest selection.
            _PrvDir = _Dir
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "_LB_PL_Make = ドラッグ許可 ※指定のフォルダ一回設定すればたいじょーぶだぁ"
    Private Sub _LB_PL_Make_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles _LB_PL_Make.DragEnter
        Try
            'ドラッグされているデータがファイルならOK
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                'ドラッグされたデータの形式を調べ、ファイルのときは、
                'ドラッグアンドドロップを許可する
                e.Effect = DragDropEffects.Copy
            Else
                'ファイル以外は受け付けない
                e.Effect = DragDropEffects.None
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "_LB_PL_Make = ドロップしたなら"
    Private Sub _LB_PL_Make_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles _LB_PL_Make.DragDrop
        Try
            ' Effect is Copy only when DragEnter accepted file-drop data, so the cast to String()
            ' below is reached only for a file list.
            If e.Effect = DragDropEffects.Copy Then
                Dim _Arr As String() = CType(e.Data.GetData(DataFormats.FileDrop, False), String()) '文字列配列
                If _Arr.Length > 0 Then
                    For Each _Sn As String In _Arr
                        ' _WkPL is reset before its fields are filled, so no value carries over
                        ' from the previous dropped path.
                        _WkPL = Nothing
                        _WkPL._Done = False
                        _WkPL._Enable = True
                        _WkPL._File = _Sn
                        ' Each path is added to _PlayListMake and to the list box in the same
                        ' order, so both lists keep their entries in the same order.
                        _PlayListMake.Add(_WkPL)
                        _LB_PL_Make.Items.Add(_Sn)
                    Next
                    ' The playlist is written once after the whole drop, not once per file. When
                    ' the playlist being edited, _MakePL, is also the current one, _CurPL, it is
                    ' then read back through _ReadPlayList.
                    _PlayListOut(_MakePL, 2)
                    If _MakePL = _CurPL Then
                        _ReadPlayList(_MakePL, 1)
                    End If
                End If
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "時報時のボリューム 退避"
    Private Sub _SB_Alm_Base_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _SB_Alm_Base.ValueChanged
        Try
            ' The stored volume, the tooltip and the _L_Vol_Tim label all take the same scroll
            ' value, so the label and tip stay in step with _BaseVolAlm.
            _BaseVolAlm = _SB_Alm_Base.Value
            _TT.SetToolTip(_SB_Alm_Base, "時報ﾎﾞﾘｭｰﾑ " & _SB_Alm_Base.Value.ToString)
            _L_Vol_Tim.Text = _BaseVolAlm.ToString
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "時報時のボリューム_ゾーン"
    Private Sub _SB_Alm_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _SB_Alm.ValueChanged
        Try
            ' The same pattern as the base volume handler, for the zone value _ItmVolAlm and its
            ' label.
            _ItmVolAlm = _SB_Alm.Value
            _TT.SetToolTip(_SB_Alm, "時報ﾎﾞﾘｭｰﾑ " & _SB_Alm.Value.ToString)
            _L_Vol_Alm_Zone.Text = _ItmVolAlm.ToString
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "MP3ボリュームとゾーン"
    Private Sub _SB_MP3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _SB_MP3.ValueChanged
        Try
            ' The same pattern again for the MP3 zone volume, shown in _L_Vol_MP3_Zone.
            _ItmVolMP3 = _SB_MP3.Value
            _TT.SetToolTip(_SB_MP3, "MP3ﾎﾞﾘｭｰﾑ " & _SB_MP3.Value.ToString)
            _L_Vol_MP3_Zone.Text = _ItmVolMP3.ToString
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "開始・終了上下コントロール"
    Private Sub _UD_ST_ValueChanged(ByVal sender As Object, ByVal e As OzUD.ValueChangedEventArgs) Handles _UD_ST_Zn.ValueChanged
        Try
            ' Keeps the end time from falling before the start: when the start's IntTime passes
            ' the end's, the end is moved up to the start's value. Only the start control runs
            ' this check here.
            If _UD_ST_Zn.IntTime > _UD_ET_Zn.IntTime Then
                _UD_ET_Zn.Value = _UD_ST_Zn.Value
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region " SBData 設定 "
    ''' <summary>
    ''' Sets the tooltip of one of three checkboxes chosen by control name. A name that matches none
    ''' of the cases is ignored without error.
    ''' </summary>
    Public Sub _SetToolTip(ByVal _Ctrl As String, ByVal _Data As String)
        Try
            Select Case _Ctrl
                Case "_ChkB_Rand"
                    _TT.SetToolTip(_ChkB_Rand, _Data)
                Case "_ChkB_Rpt_All"
                    _TT.SetToolTip(_ChkB_Rpt_All, _Data)
                Case "_ChkB_Rpt_Sel"
                    _TT.SetToolTip(_ChkB_Rpt_Sel, _Data)
            End Select
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

End Class
