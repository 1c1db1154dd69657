''' <summary>
''' Playing the current playlist through the media player, and the main window's style and order.
''' </summary>
Public Module ModPlay

    Private ReadOnly _Rnd As New Random

#Region "演奏"
    ''' <summary>
    ''' Plays the entry picked by _Mode ("C" the current one, "N" the next, "R" the previous) in the
    ''' order in force; with no entry left, playing stops.
    ''' </summary>
    Public Sub _FeedPlay(ByVal _Mode As String)
        Try
            Dim _Pos As Integer = _NextPos(_Mode)
            If _Pos < 0 Then
                _StopPlay()
                Exit Sub
            End If
            _PlayPos = _Pos
            If _RqRnd Then
                _WkPL = _PlayListCur(_Pos)
                _WkPL._Done = True
                _PlayListCur(_Pos) = _WkPL
            End If
            _PlayFile(_PlayListCur(_Pos)._File)
            _FormMain._LB_PlayList_Reset(_Pos)
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    Private Sub _PlayFile(ByVal _File As String)
        _WMP.URL = _File
        _WMP.controls.play()
        _InPlay = True
        _InPause = False
        _FormMini._ChgLPV(False)
        _F1ResetRun = True
    End Sub

    ''' <summary>
    ''' The index to play, or -1. "C" keeps the current entry when it may play. ランダム takes an
    ''' enabled entry not yet played, and starts a new round when all have been. Otherwise the list
    ''' is stepped through: 全曲 and 選択 wrap at the ends, the plain order stops after the last
    ''' entry and stays on the current one before the first. Disabled entries, and with 選択 the
    ''' entries not selected in the main list, are skipped.
    ''' </summary>
    Private Function _NextPos(ByVal _Mode As String) As Integer
        Dim _Cnt As Integer = _PlayListCur.Count
        If _Cnt = 0 Then Return -1
        If _PlayPos >= _Cnt Then _PlayPos = 0
        If _Mode = "C" AndAlso _Playable(_PlayPos) Then Return _PlayPos

        If _RqRnd Then
            Dim _Cand As New List(Of Integer)
            For _i As Integer = 0 To _Cnt - 1
                If _Playable(_i) AndAlso Not _PlayListCur(_i)._Done Then _Cand.Add(_i)
            Next
            If _Cand.Count = 0 Then
                '全曲済み 新しい周回
                For _i As Integer = 0 To _Cnt - 1
                    If _PlayListCur(_i)._Enable Then _WkPL = _PlayListCur(_i) : _WkPL._Done = False : _PlayListCur(_i) = _WkPL
                    If _Playable(_i) Then _Cand.Add(_i)
                Next
            End If
            If _Cand.Count = 0 Then Return -1
            Return _Cand(_Rnd.Next(_Cand.Count))
        End If

        Dim _Stp As Integer = If(_Mode = "R", -1, 1)
        Dim _Pos As Integer = _PlayPos
        For _i As Integer = 1 To _Cnt
            _Pos += _Stp
            If _Pos < 0 OrElse _Pos >= _Cnt Then
                If Not (_RqRptAll OrElse _RqRptSel) Then Return If(_Mode = "R", _PlayPos, -1)
                _Pos = (_Pos + _Cnt) Mod _Cnt
            End If
            If _Playable(_Pos) Then Return _Pos
        Next
        Return -1
    End Function

    Private Function _Playable(ByVal _Pos As Integer) As Boolean
        Return _PlayListCur(_Pos)._Enable AndAlso (Not _RqRptSel OrElse _FormMain._LB_PL_Cur.GetSelected(_Pos))
    End Function

    Public Sub _SeekPlay(ByVal _Sec As Double)
        Try
            _WMP.controls.currentPosition = _Sec
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    Public Sub _PausePlay()
        Try
            If Not _InPlay Then Exit Sub
            _WMP.controls.pause()
            _InPause = True
            _FormMini._ChgLPV(True)
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    Public Sub _ResumePlay()
        Try
            _WMP.controls.play()
            _InPause = False
            _FormMini._ChgLPV(False)
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    Public Sub _StopPlay()
        Try
            _WMP.controls.stop()
            _InPlay = False
            _InPause = False
            _FormMini._ChgLPV(False)
            _F1ResetRun = True
            _FormMain._LB_PL_Cur.Invalidate()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on its own thread with the files dropped on the strip: plays them one after another at
    ''' once, then goes back to the playlist's entry where it was. Stopping or choosing another
    ''' track ends it.
    ''' </summary>
    Public Sub _IntrptThr(ByVal _Files As Object)
        Try
            _InIntrpt = True
            For Each _F As String In CType(_Files, String())
                _FormMain.Invoke(New Action(Of String)(AddressOf _PlayFile), _F)
                Do
                    Threading.Thread.Sleep(200)
                Loop While _InPlay AndAlso _WMP.URL = _F AndAlso
                    _WMP.playState <> WMPLib.WMPPlayState.wmppsMediaEnded AndAlso
                    _WMP.playState <> WMPLib.WMPPlayState.wmppsStopped
                If Not _InPlay OrElse _WMP.URL <> _F Then Exit Sub
            Next
            _FormMain.Invoke(New Action(Of String)(AddressOf _FeedPlay), "C")
        Catch ex As Exception
            _LogOut(ex)
        Finally
            _InIntrpt = False
        End Try
    End Sub
#End Region

#Region "画面"
    ''' <summary>
    ''' Brings a window to the front: 1 the main window, its TopMost back to 最前面; 3 the strip.
    ''' </summary>
    Public Sub _SetTopMost(ByVal _No As Integer)
        Try
            Select Case _No
                Case 1
                    _FormMain.TopMost = True
                    _FormMain.Activate()
                    _FormMain.TopMost = _RqTop
                Case 3
                    _FormMini.TopMost = False
                    _FormMini.TopMost = True
            End Select
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' タイトルバー表示 shows or hides the main window's title bar, プレイリスト表示 its list.
    ''' </summary>
    Public Sub _StyleChg()
        Try
            _FormMain.FormBorderStyle = If(_RqTtl, FormBorderStyle.Sizable, FormBorderStyle.None)
            _FormMain._LB_PL_Cur.Visible = _RqList
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

End Module
