' Runs a small control panel window with rounded corners that drives playback through _WMP and
' shares play state with _FormMain through fields such as _InPlay, _InPause and _PlayPos.
' Me_LocationChanged splits the window into left, middle and right zones in screen coordinates. A
' click in a zone, or a long rest in the middle, goes back, goes forward, pauses or seeks, chosen
' by testing Cursor.Position against those zones. A timer redraws the bitmaps that _MakBMP builds,
' counts hover time that ends in _DoHover, and turns the time label and the main window's buttons
' back once a command is done. The context menu runs the same commands, disabling a main window
' button at once and leaving the timer to enable the buttons again from _InPlay.
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices

Public Class FormMini

#Region "変数宣言"
    'クラスモジュールレベルの変数
    Private _DisTim As Boolean = False '時間表示を一時消去するフラグ　タイトルのチラ見用に使用する
    ''' <summary>
    ''' Cursor position seen on the previous timer tick; the hover count only grows while the cursor
    ''' still sits exactly on this point.
    ''' </summary>
    Private _WkPnt As System.Drawing.Point
#End Region

#Region "SetWindowRgn関数のAPI宣言"
    '丸角 画像は、SetWindowRgn() API で設定する
    Private Declare Function CreateRoundRectRgn Lib "gdi32" (ByVal X1 As Integer, ByVal Y1 As Integer, _
            ByVal X2 As Integer, ByVal Y2 As Integer, _
             ByVal X3 As Integer, ByVal Y3 As Integer) As Integer

    ''' <summary>
    ''' Applies the region made by CreateRoundRectRgn to the window, so drawing and mouse input
    ''' outside the rounded rectangle are clipped away.
    ''' </summary>
    Private Declare Function SetWindowRgn Lib "user32" (ByVal hWnd As IntPtr, _
                ByVal hRgn As Integer, ByVal bRedraw As Boolean) As Integer
#End Region

#Region "フォームを生成したとき"
    ''' <summary>
    ''' The location, size and load handlers are wired here, so the zones and bitmaps are built once
    ''' on Load and then follow every move or resize.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandler Me.LocationChanged, AddressOf Me_LocationChanged
        AddHandler Me.SizeChanged, AddressOf Me_SizeChanged
        AddHandler Me.Load, AddressOf Me_Load
    End Sub
#End Region

#Region "フォームをアクティブにせず表示する"
    '強制前面を求めないなら、フォームをアクティブにせず表示する
    '・ShowWithoutActivationプロパティをオーバーライドしてTrueを返すようにする
    'アクティブにせず表示する
    Protected Overrides ReadOnly Property ShowWithoutActivation() As Boolean
        Get
            ' Returning True lets the panel appear without taking focus from the window the user
            ' is working in.
            Return True 'アクティブにしない
        End Get
    End Property
#End Region

#Region "フォームを表示"
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "フォームのクリック"
    ''' <summary>
    ''' One handler serves the form and both labels; it picks the action from the cursor's screen
    ''' position, not from the sender, so a click on a label inside a zone acts like a click on that
    ''' zone.
    ''' </summary>
    Private Sub All_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    _L_Pause.Click, _
    _L_DurTime.Click, _
    MyBase.Click
        Try
            ' A right-button press only opens the context menu, so no playback command runs.
            If (MouseButtons And MouseButtons.Right) = MouseButtons.Right Then Exit Sub  '右クリックならメニューバー表示だけ

            _ScrnPnt = Cursor.Position
            ' A red time label and _F3AftHovRun start the timer's 500 ms countdown that turns the
            ' colour back to blue.
            _Fm3Col = Color.Red
            _F3AftHovRun = True

            If _RectR.Contains(_ScrnPnt) Then
                _FeedPlay("N")
            ElseIf _RectL.Contains(_ScrnPnt) Then
                ' Going back restarts the current item when random order is on or when more than
                ' 10 s have played; e.g. at 25 s it seeks to 0, at 7 s it feeds the previous item
                ' with "R".
                If _RqRnd Then
                    _SeekPlay(0.0R)
                Else
                    _CurTime = CInt(_WMP.controls.currentPosition)
                    If _CurTime > 10 Then
                        _SeekPlay(0.0R)
                    Else
                        _FeedPlay("R")
                    End If
                End If
            ElseIf _RectC.Contains(_ScrnPnt) Then
                ' Pause toggles, and the tip text tells which state was entered.
                If _InPause Then
                    _ResumePlay()
                    _SetTopMost(3)
                    _TTSet("解除")
                Else
                    _PausePlay()
                    _SetTopMost(3)
                    _TTSet("ポーズ")
                End If
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "フォームのマウス移動"
    ''' <summary>
    ''' Every move clears all zone and hover flags and then re-arms only the middle-zone hover; the
    ''' timer must see _F3HoverRun and an unmoving cursor for _F3HoverInt ms before _DoHover runs.
    ''' </summary>
    Private Sub All_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _
    _L_Pause.MouseMove, _
    _L_DurTime.MouseMove, _
    MyBase.MouseMove
        Dim _Pnt As New Point

        Try
            _Pnt = Cursor.Position

            _InRectR = False
            _InRectC = False
            _InRectL = False
            _F1HoverRun = False
            _F3HoverRun = False
            ' Default wait, replaced by 1500 ms once the cursor is found in the middle zone.
            _F3HoverInt = 600

            ' _KMH's mouse and key checks are toggled off and on again unless _HookPnt differs
            ' from _PrvHookPnt and the cursor is within 50 px of it on both axes; e.g. a cursor 60
            ' px right of _HookPnt always re-arms and records the new point.
            If _PrvHookPnt <> _HookPnt AndAlso Math.Abs(_HookPnt.X - _Pnt.X) <= 50 AndAlso Math.Abs(_HookPnt.Y - _Pnt.Y) <= 50 Then
            Else
                _HookPnt = _Pnt
                _PrvHookPnt = _HookPnt
                _KMH.CheckMouse = False  'フックは何かを与えないと動かない？
                _KMH.CheckMouse = True
                _KMH.CheckKey = False  'フックは何かを与えないと動かない？
                _KMH.CheckKey = True
            End If

            ' Hover commands need hover enabled, playback not paused, no right button held and the
            ' panel visible; otherwise the code jumps to Exit_Proc with every flag still cleared.
            If _EnbHvr AndAlso Not _InPause Then

            Else
                GoTo Exit_Proc
            End If

            If (MouseButtons And MouseButtons.Right) = MouseButtons.Right Then
                GoTo Exit_Proc
            ElseIf _FormMini.Visible = True Then

            Else
                GoTo Exit_Proc
            End If

            ' _Me_DragEnter set _InDrop, so hover stays off until a drop or DragLeave clears it.
            If _InDrop Then Exit Sub  'ドロップ中はホバーしない

            'ミニ操作パネルにインしている

            If _RectL.Contains(_Pnt) Then
                '戻すエリア
            ElseIf _RectC.Contains(_Pnt) Then
                'ポーズエリア
                _InRectC = True
                _F3HoverInt = 1500
                _F3HoverRun = True
            ElseIf _RectR.Contains(_Pnt) Then
                '開始／再開エリア
            End If
            ' Leaving here skips Exit_Proc; the label is only the jump target for cancelled
            ' hovers.
            Exit Sub

Exit_Proc:      'ホバーによるコマンドは中止

        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "フォームのペイント"
    ''' <summary>
    ''' Stretches the composed bitmap to _Fm3W by _Fm3H; _DrawInf refreshes it and calls Invalidate,
    ''' so painting only copies it.
    ''' </summary>
    Private Sub Me_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Try
            If _BMP_Mrg IsNot Nothing Then e.Graphics.DrawImage(_BMP_Mrg, 0, 0, _Fm3W, _Fm3H)
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "フォームとコントロールのドラッグドロップ"
    ''' <summary>
    ''' Only file drops get the Copy effect and other data shows the no-drop cursor; _InDrop is set
    ''' in both cases so hover stops while dragging.
    ''' </summary>
    Private Sub _Me_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles _
    _L_Pause.DragEnter, _
    _L_DurTime.DragEnter, _
    MyBase.DragEnter
        Try
            _InDrop = True
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The dropped paths go to _IntrptThr on a new thread, so the drop returns at once; drops while
    ''' paused, or without the Copy effect, are ignored.
    ''' </summary>
    Private Sub _Me_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles _
    _L_Pause.DragDrop, _
    _L_DurTime.DragDrop, _
    MyBase.DragDrop
        Try
            _InDrop = False     'ドロップの後に DragLeave は来ない
            If e.Effect = DragDropEffects.Copy AndAlso Not _InPause Then
                Dim _DropData() As String 'ドロップされたファイル名がセットされる
                Dim _Thread As System.Threading.Thread

                ' With the FileDrop format the data comes back as an array of file paths.
                _DropData = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
                _Thread = New System.Threading.Thread(New System.Threading.ParameterizedThreadStart(AddressOf _IntrptThr))
                _Thread.Start(_DropData)
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    Private Sub _Me_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DragLeave
        Try
            _InDrop = False
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "メニュー管理"
    ''' <summary>
    ''' Matches the menu to the play state: while playing every listed item except Play is enabled,
    ''' otherwise only Play.
    ''' </summary>
    Private Sub _CMS_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles _CMS.Opening
        Try
            If _InPlay Then
                _MI_Rew.Enabled = True
                _MI_Play.Enabled = False
                _MI_Fwd.Enabled = True
                _MI_Stop.Enabled = True
                _MI_Pause.Enabled = True
            Else
                _MI_Rew.Enabled = False
                _MI_Play.Enabled = True
                _MI_Fwd.Enabled = False
                _MI_Stop.Enabled = False
                _MI_Pause.Enabled = False
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' On the first opening of either submenu, its items move into a new ContextMenuStrip with the
    ''' image margin hidden; later openings find that strip already in place and return at once.
    ''' </summary>
    Private Sub _MI_Base_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    _MI_VolBase.DropDownOpening, _MI_OpeBase.DropDownOpening
        Dim _Itm As System.Windows.Forms.ToolStripItem
        Dim _IList As New List(Of System.Windows.Forms.ToolStripItem) 'これから親メニューを外して、テンポラリのメニューに直して使う項目を入れておく配列
        Dim _Menu As System.Windows.Forms.ToolStripMenuItem 'テンポラリのメニュー
        Dim _Cont As ContextMenuStrip

        Try
            _Itm = CType(sender, ToolStripItem) 'DropDownItemsを持つメニュー項目 ここでは「ボリューム」か「操作」
            If TypeOf CType(_Itm, ToolStripMenuItem).DropDown Is ContextMenuStrip Then Exit Sub '作り直し済み
            For Each _SubMenu As System.Windows.Forms.ToolStripItem In (DirectCast(_Itm, ToolStripMenuItem).DropDownItems)  '一つづつ下位のメニュー項目を取り出す
                _IList.Add(_SubMenu)
            Next

            'DropDownItemsはコレクションであり、一つの項目を消すとその分シフトしていき項目が全部は取り出せない
            'メニュー項目をIListに保存しておいてから、メニューにし直す
            _Menu = CType(_Itm, ToolStripMenuItem)   'テンポラリのメニュー項目には親メニューのDropDownMenuItemsとして振る舞って欲しい
            ' A new drop-down is built on the first opening so the image margin can be hidden. Adding
            ' an item to another strip takes it from its old owner, which is why the items were
            ' copied to _IList first.
            _Menu.DropDown = New ContextMenuStrip   'DropDownはToolStripDropDownを継承した型であり、ToolStripDropDownMenuに入れられる
            'DropDownのデフォルトイメージはDropDown
            _Cont = CType(_Menu.DropDown, ContextMenuStrip)
            ' ShowImageMargin belongs to ContextMenuStrip, which is why the drop-down is replaced
            ' by that type.
            _Cont.ShowImageMargin = False

            ' Items go back in the order they were saved, so the submenu keeps its layout.
            For _Cnt As Integer = 0 To _IList.Count - 1
                _Cont.Items.Add(_IList(_Cnt))
            Next
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Cancels hover and _FrmHvr first, then shows the main window if it is hidden, hiding this
    ''' panel beforehand when _RqInfWin is set.
    ''' </summary>
    Private Sub _MI_Restore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _MI_Restore.Click
        Try
            _F1HoverRun = False
            _FrmHvr = False
            If _FormMain.Visible = False Then
                If _RqInfWin Then _FormMini.Hide() '隠す
                _FormMain.Show() 'システムトレイのクリックと同等の動作
                _SetTopMost(1) 'Topmost復帰
            End If
            _SetTopMost(1) 'Topmost復帰
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    Private Sub _MI_End_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _MI_End.Click
        Try
            ' Order matters: stop, mark normal end, restore the original volume, hide the tray
            ' icon so it does not linger after exit, save settings, then end the program.
            If _InPlay Then _StopPlay()
            _Terminate = True  'プログラムの一連の処理の正常終了を表すフラグ
            _SetVol(_OrgVolR, _OrgVolL)
            _FormMain._NI.Visible = False   'システムトレイ解除
            _IniOut()
            Application.Exit()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The main window's FF button is disabled at once; _F1ResetRun lets the next timer tick set
    ''' all four buttons from _InPlay after the feed.
    ''' </summary>
    Friend Sub _MI_Fwd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _MI_Fwd.Click
        Try
            _FormMain._B_FF.Enabled = False
            _FeedPlay("N")
            _F1ResetRun = True
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Only flips the main window's mute checkbox; no volume is changed in this handler.
    ''' </summary>
    Private Sub _MI_Mute_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _MI_Mute.Click
        Try
            _FormMain._ChkB_Mute.Checked = Not _FormMain._ChkB_Mute.Checked
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    Private Sub _MI_Pause_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _MI_Pause.Click
        Try
            _PausePlay()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' When _RqRptSel is set, play needs a current playlist with at least one selected item, else
    ''' nothing starts.
    ''' </summary>
    Friend Sub _MI_Play_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _MI_Play.Click
        Try
            _FormMain._B_Play.Enabled = False
            If _RqRptSel AndAlso _FormMain._LB_PL_Cur.Items.Count > 0 AndAlso _FormMain._LB_PL_Cur.SelectedItems.Count > 0 Then
            ElseIf _RqRptSel Then
                Exit Sub  '繰り返しさせたい出だしの選択がない
            End If

            ' Resumes from pause, otherwise feeds with "C".
            If _InPause Then
                _ResumePlay()
            Else
                _FeedPlay("C")
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    Friend Sub _MI_Rew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _MI_Rew.Click
        Try
            _FormMain._B_Rew.Enabled = False

            ' Same 10 s rule as a click on the left zone, but before stepping back the main
            ' window's playlist view is reset at _PlayPos.
            If _RqRnd Then
                _SeekPlay(0.0R)
            Else
                _CurTime = CInt(_WMP.controls.currentPosition)
                If _CurTime > 10 Then
                    _SeekPlay(0.0R)
                Else
                    _FormMain._LB_PlayList_Reset(_PlayPos)
                    _FeedPlay("R")
                End If
            End If
            _F1ResetRun = True

        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    Friend Sub _MI_Stop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _MI_Stop.Click
        Try
            _FormMain._B_Stop.Enabled = False
            _StopPlay()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Raises the base volume by 5 up to 100; e.g. 93 becomes 98 and 97 becomes 100. The value also
    ''' goes to the player volume, to the tip of _HSB_BaseVol and to the text of _ChkB_Dis_Mod,
    ''' whose check is cleared.
    ''' </summary>
    Private Sub _MI_VolUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _MI_VolUp.Click
        Try
            If _FormMain._HSB_BaseVol.Value > 95 Then
                _FormMain._HSB_BaseVol.Value = 100
            Else
                _FormMain._HSB_BaseVol.Value += 5
            End If
            _BaseVolMP3 = _FormMain._HSB_BaseVol.Value
            _WMP.settings.volume = _BaseVolMP3
            _TT.SetToolTip(_FormMain._HSB_BaseVol, "MP3ﾎﾞﾘｭｰﾑ " & _BaseVolMP3.ToString)
            _FormMain._ChkB_Dis_Mod.Text = _WMP.settings.volume.ToString
            _FormMain._ChkB_Dis_Mod.Checked = False
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Lowers by 5 but not below 1; e.g. 8 becomes 3 and 4 becomes 1.
    ''' </summary>
    Private Sub _MI_VolDn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _MI_VolDn.Click
        Try
            If _FormMain._HSB_BaseVol.Value < 6 Then
                _FormMain._HSB_BaseVol.Value = 1
            Else
                _FormMain._HSB_BaseVol.Value -= 5
            End If
            _BaseVolMP3 = _FormMain._HSB_BaseVol.Value
            _WMP.settings.volume = _BaseVolMP3
            _TT.SetToolTip(_FormMain._HSB_BaseVol, "MP3ﾎﾞﾘｭｰﾑ " & _BaseVolMP3.ToString)
            _FormMain._ChkB_Dis_Mod.Text = _WMP.settings.volume.ToString
            _FormMain._ChkB_Dis_Mod.Checked = False
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Marks the current playlist entry as disabled and done, counts it as held rather than played,
    ''' writes the list out and moves to the next item; an entry that is already disabled is left as
    ''' it is.
    ''' </summary>
    Private Sub _MI_Del_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _MI_Del.Click
        Try
            _WkPL = _PlayListCur(_PlayPos) '現在の要素をいったん退避
            If _WkPL._Enable Then '無効を取りやめる場合 1
                _HldCnt += 1          'Holdカウンタを+1
                _PlayCnt -= 1   '再生カウンタを-1
                _WkPL._Enable = False
                _WkPL._Done = True
                ' The edited copy in _WkPL is stored back into _PlayListCur, so the change lands
                ' in the list and is then written by _PlayListOut.
                _PlayListCur(_PlayPos) = _WkPL
                _PlayListOut(_CurPL, 1)
                _FeedPlay("N") '次をセット
                _SetTopMost(3)
                _FormMini._TTSet("無効")
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "ミニ窓のラベル表示を変える"
    Sub _LDurTimeChg()
        Try
            _L_DurTime.ForeColor = _Fm3Col
            _L_DurTime.Text = Trim(_DurTimeStr)
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "ホバーしている間だけコマンドを実行する"
    Public Sub _DoHover()
        ' Client coordinates are used here for the seek fraction, while the zone flags came from
        ' screen-coordinate tests.
        Dim _Pnt As System.Drawing.Point = _FormMini.PointToClient(Cursor.Position)
        Dim _PrcR As Single
        Dim _Seek As Double

        Try
            ' Runs the command of the zone flagged in All_MouseMove, which sets only _InRectC; the
            ' middle zone seeks only while playing.
            If _InRectL Then
                '戻すエリア

                _Fm3Col = Color.Red
                _F3AftHovRun = True

                If _RqRnd Then
                    _SeekPlay(0.0R)
                Else
                    _CurTime = CInt(_WMP.controls.currentPosition)
                    If _CurTime > 10 Then
                        _SeekPlay(0.0R)
                    Else
                        _FeedPlay("R")
                    End If
                End If

            ElseIf _InRectR Then
                '開始／再開
                _Fm3Col = Color.Red
                _F3AftHovRun = True
                _FeedPlay("N")

            ElseIf _InRectC AndAlso _InPlay Then
                _Fm3Col = Color.Red
                _F3AftHovRun = True
                ' Fraction across the middle strip: with _Fm3W 200, _EdgW 20 and cursor X 110,
                ' (110-20)/160 = 0.5625, so a 240 s item seeks to 135 s; a point on the left edge
                ' gives 0 or less and does nothing.
                _PrcR = CSng((_Pnt.X - _EdgW) / (_Fm3W - 2 * _EdgW))
                If _PrcR > 0 Then
                    _Seek = CInt(_WMP.currentMedia.duration * _PrcR)
                    If _Seek > 0 Then
                        _SeekPlay(_Seek)
                        _TTSet("seek " & _Seek.ToString & " sec")
                    End If
                End If

            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "ミニパネルツールチップ表示"
    ''' <summary>
    ''' Every panel message goes through here with the same position and the same 3000 duration.
    ''' </summary>
    Sub _TTSet(ByVal _Str As String)
        Try
            _TT.Show(_Str, Me, 0, 0, 3000)
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "ビットマップを作成する"
    ''' <summary>
    ''' Rebuilds the three bitmaps for the current _Fm3W by _Fm3H: _BMP_Base gets a pink-to-tomato
    ''' background with a cyan strip between the edge zones, _BMP_Prg matches that strip for the
    ''' progress bar, and _BMP_Mrg is what _DrawInf composes each tick. A zero size returns early
    ''' and keeps the old bitmaps.
    ''' </summary>
    Public Sub _MakBMP()
        Try
            If _Fm3W = 0 OrElse _Fm3H = 0 Then Exit Sub

            If _BMP_Mrg IsNot Nothing Then _BMP_Mrg.Dispose()
            If _BMP_Base IsNot Nothing Then _BMP_Base.Dispose()
            If _BMP_Prg IsNot Nothing Then _BMP_Prg.Dispose()
            _BMP_Mrg = New Bitmap(_Fm3W, _Fm3H)
            _BMP_Base = New Bitmap(_Fm3W, _Fm3H)
            ' The width leaves out both edges; e.g. _Fm3W 200 and _EdgW 20 give 160. A width of 2
            ' * _EdgW or less makes the Bitmap constructor throw, and the exception is logged.
            _BMP_Prg = New Bitmap(_Fm3W - (2 * _EdgW), _Fm3H)

            Using _G As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(_BMP_Base)
                'サイズ指定付きコンストラクタの設定を使って
                Using _LinGradientBr As New Drawing2D.LinearGradientBrush(New Rectangle(0, 0, _Fm3W, _Fm3H), Color.Pink, Color.Tomato, Drawing2D.LinearGradientMode.Vertical)
                    _LinGradientBr.GammaCorrection = True
                    _G.FillRectangle(_LinGradientBr, New Rectangle(0, 0, _Fm3W, _Fm3H))
                End Using

                ' The gradient is vertical, so a brush rectangle starting at X 0 still colours the
                ' strip drawn from _EdgW the same way.
                Using _LinGradientBr As New Drawing2D.LinearGradientBrush(New Rectangle(0, 0, _Fm3W - (2 * _EdgW), _Fm3H), Color.DarkCyan, Color.FromArgb(192, 255, 255), Drawing2D.LinearGradientMode.Vertical)
                    _LinGradientBr.GammaCorrection = True
                    _G.FillRectangle(_LinGradientBr, New Rectangle(_EdgW, 0, _Fm3W - (2 * _EdgW), _Fm3H))
                End Using
            End Using
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "Pauseラベルの表示制御"
    Sub _ChgLPV(ByVal _V As Boolean)
        Try
            _L_Pause.Visible = _V
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "フォームのロード・位置・サイズ"
    ''' <summary>
    ''' Load runs the size handler so the bitmaps, rounded region and zones exist before the panel
    ''' is first painted.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        Me_SizeChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Keeps the three zones in screen coordinates, as the click and move handlers test
    ''' Cursor.Position: the left and right edge strips _EdgW wide and the middle between them.
    ''' </summary>
    Private Sub Me_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Example: with Bounds at X 100 and width 200 and _EdgW 20, the left zone covers X
            ' 100-119, the middle 120-279 and the right 280-299.
            Dim _B As Rectangle = Me.Bounds
            _RectL = New Rectangle(_B.Left, _B.Top, _EdgW, _B.Height)
            _RectC = New Rectangle(_B.Left + _EdgW, _B.Top, _B.Width - 2 * _EdgW, _B.Height)
            _RectR = New Rectangle(_B.Right - _EdgW, _B.Top, _EdgW, _B.Height)
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Remakes the bitmaps, rounds the corners and moves the zones with the new size.
    ''' </summary>
    Private Sub Me_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' _MakBMP handles its own errors, so it runs outside this Try.
        _MakBMP()
        Try
            ' Width and height get +1 because CreateRoundRectRgn leaves out the right and bottom
            ' edges, and 8 by 8 sets the corner ellipse; once set, the region belongs to the
            ' system.
            SetWindowRgn(Me.Handle, CreateRoundRectRgn(0, 0, Me.Width + 1, Me.Height + 1, 8, 8), True)
        Catch ex As Exception
            _LogOut(ex)   'gdi32/user32 は Windows のみ
        End Try
        ' Zones are recomputed here too, because a resize from the left or top also shifts the
        ' zones' screen position.
        Me_LocationChanged(sender, e)
        Me.Invalidate()
    End Sub
#End Region

#Region "タイマー"
    ''' <summary>
    ''' Grows in steps of the timer interval, so the wait ends on the first tick at or past
    ''' _F3HoverInt; e.g. a 100 ms interval and a 1500 ms wait fire on the 15th still tick.
    ''' </summary>
    Private _HovTim As Integer 'ポインタが中央で止まっている ms
    Private _AftTim As Integer 'コマンド後に時間表示が赤い ms

    ''' <summary>
    ''' Every 64 ms: the title, progress and time label; the hover command once the pointer has
    ''' rested on the middle for _F3HoverInt ms; the time label's colour back half a second after a
    ''' command; the main window's buttons back, as the play state says, after a menu command.
    ''' </summary>
    Private Sub _Timer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles _Timer.Elapsed
        Try
            _DrawInf()

            ' Counting needs hover armed, the cursor in the middle zone and at the exact point of
            ' the last tick; any move resets the count and records the new point.
            If _F3HoverRun AndAlso _RectC.Contains(Cursor.Position) AndAlso Cursor.Position = _WkPnt Then
                _HovTim += CInt(_Timer.Interval)
                If _HovTim >= _F3HoverInt Then
                    ' The flag is cleared before _DoHover, so one rest fires one command until
                    ' All_MouseMove arms it again.
                    _F3HoverRun = False
                    _HovTim = 0
                    _DoHover()
                End If
            Else
                _HovTim = 0
                _WkPnt = Cursor.Position
            End If

            If _F3AftHovRun Then
                _AftTim += CInt(_Timer.Interval)
                If _AftTim >= 500 Then
                    _F3AftHovRun = False
                    _AftTim = 0
                    _Fm3Col = Color.Blue
                End If
            End If

            ' A one-shot flag set by menu commands; the buttons follow _InPlay as it stands after
            ' the command has run.
            If _F1ResetRun Then
                _F1ResetRun = False
                _FormMain._B_Rew.Enabled = _InPlay
                _FormMain._B_Play.Enabled = Not _InPlay
                _FormMain._B_FF.Enabled = _InPlay
                _FormMain._B_Stop.Enabled = _InPlay
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Draws _BMP_Base into _BMP_Mrg with, while playing, the progress over the middle and the
    ''' title within _TitleW, and shows "(elapsed / length)" in the time label.
    ''' </summary>
    Private Sub _DrawInf()
        ' Does nothing until _MakBMP has made the bitmaps.
        If _BMP_Mrg Is Nothing Then Exit Sub
        Dim _Pos, _Dur As Double
        ' When not playing, _Pos and _Dur stay 0, so the label reads (00:00 / 00:00) over the
        ' plain background.
        If _InPlay Then
            _Pos = _WMP.controls.currentPosition
            _Dur = _WMP.currentMedia.duration
        End If
        Using _G As Graphics = Graphics.FromImage(_BMP_Mrg)
            _G.DrawImage(_BMP_Base, 0, 0)
            If _InPlay Then
                Using _GP As Graphics = Graphics.FromImage(_BMP_Prg), _Br As New SolidBrush(Color.FromArgb(96, Color.Navy))
                    ' Clearing to transparent removes the previous tick's bar before the new one
                    ' is drawn.
                    _GP.Clear(Color.Transparent)
                    ' Bar width is the played fraction capped at 1; e.g. 60 s of 240 s on a 160 px
                    ' strip fills 40 px. A duration of zero or less draws no bar.
                    If _Dur > 0 Then _GP.FillRectangle(_Br, 0, 0, CInt(_BMP_Prg.Width * Math.Min(1, _Pos / _Dur)), _BMP_Prg.Height)
                End Using
                _G.DrawImage(_BMP_Prg, _EdgW, 0)
                TextRenderer.DrawText(_G, IO.Path.GetFileNameWithoutExtension(_WMP.URL), Me.Font,
                    New Rectangle(_EdgW, 0, _TitleW, _Fm3H), Color.Black,
                    TextFormatFlags.SingleLine Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            End If
        End Using
        _DurTimeStr = "(" & _MinSec(_Pos) & " / " & _MinSec(_Dur) & ")"
        _LDurTimeChg()
        ' Invalidate makes Me_Paint show the newly composed bitmap.
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Floors to whole seconds, then writes minutes and seconds with two digits each; e.g. 125.7
    ''' gives 02:05, and 3725 gives 62:05 since hours are not split out.
    ''' </summary>
    Private Shared Function _MinSec(ByVal _Sec As Double) As String
        Return (CInt(Math.Floor(_Sec)) \ 60).ToString("00") & ":" & (CInt(Math.Floor(_Sec)) Mod 60).ToString("00")
    End Function
#End Region

#Region "デリゲート"
    Private Delegate Sub _Dlg()
    Private Delegate Sub _DlgCol(ByVal _Col As System.Drawing.Color)
    Private Delegate Function _DlgGetW() As Integer
    Private Delegate Sub _DlgTxt(ByVal _Txt As String)
#End Region

End Class
