Imports System.IO
Imports System.Text

''' <summary>
''' A zone of the 時報/ゾーン設定 tab: a time range, optionally on chosen weekdays (_Y1 Sunday to _Y7
''' Saturday), inside which the MP3 volume (1) and the time signal (2) are muted or changed, the
''' time signal's interval is changed, the playlist is changed or the program ends.
''' </summary>
Public Structure _ItmStrc
    Public _STH, _STM, _ETH, _ETM As Integer
    Public _Mute1, _Mod1 As Boolean
    Public _Vol1 As Integer
    Public _ModTic As Boolean
    Public _IntvM As Integer
    Public _Mute2, _Mod2 As Boolean
    Public _Vol2 As Integer
    Public _Term As Boolean
    Public _Yobi, _Y1, _Y2, _Y3, _Y4, _Y5, _Y6, _Y7 As Boolean
    Public _PLChg As Boolean
    Public _PLFile As String
    Public _Title As String
End Structure

''' <summary>
''' A playlist entry. _Done marks an entry already played in random order (and a disabled one).
''' Lists of entries sort by file name.
''' </summary>
Public Structure _PLStrc
    Implements IComparable(Of _PLStrc)
    Public _File As String
    Public _Enable As Boolean
    Public _Done As Boolean

    Public Function CompareTo(ByVal other As _PLStrc) As Integer Implements IComparable(Of _PLStrc).CompareTo
        Return String.Compare(_File, other._File, StringComparison.OrdinalIgnoreCase)
    End Function
End Structure

''' <summary>
''' A schedule entry of today: start and end in minutes of the day, the text to speak at the start,
''' and the shutdown or restart asked for at its start (B) or end (E).
''' </summary>
Public Structure _ScdStrc
    Public _STim, _ETim As Integer
    Public _Str As String
    Public _BShtDwn, _BRbt, _EShtDwn, _ERbt As Boolean
End Structure

Public Module ModMain

#Region "共有変数"
    Public _FormMain As FormMain
    Public _FormMini As FormMini
    Public _FormOpt As FormOpt
    Public _FormScd As FormScd
    Public _FormWarn As FormWarn
    Public _ClsDB As ClsDB

    Public _WMP As New WMPLib.WindowsMediaPlayer
    Public _KMH As New KeyMouseHook
    ''' <summary> The speech engine, Nothing when it could not be made (_AlwVoice False). </summary>
    Public _Voice As Object
    Public _AlwVoice As Boolean

    ''' <summary> The program's folder: settings, log and PlayList\ are kept here. </summary>
    Public _MyPath As String = ""

    '設定 (_IniOut)
    Public _RqRnd, _RqRptAll, _RqRptSel As Boolean
    Public _RqVoice, _Rq24 As Boolean
    Public _RqTray, _RqTtl, _RqList, _RqTop, _RqInfWin, _RqInfWinSmall As Boolean
    Public _RqScd, _RqShutDown, _EnbHvr, _RqFlac, _RqOgg As Boolean
    Public _BaseVolAlm, _BaseVolMP3, _IntvM, _RqOfset As Integer
    Public _ScdPlc, _DftPL, _CurPL As String
    Public _Itms As New List(Of _ItmStrc)

    'FormOpt の作業域
    Public _SelItm As Integer = -1
    Public _WkItm As _ItmStrc
    Public _ItmVolMP3, _ItmVolAlm As Integer
    Public _MakePL As String = ""
    Public _Fm2Rdy As Boolean
    Public _InPLChgd As Boolean
    Public _FrmHvr As Boolean
    Public _RqTime As Date

    'プレイリスト
    Public _PlayListCur As New List(Of _PLStrc)
    Public _PlayListMake As New List(Of _PLStrc)
    Public _WkPL As _PLStrc
    Public _PlayPos, _PlayCnt, _HldCnt As Integer

    '演奏状態
    Public _InPlay, _InPause, _InIntrpt, _InDrop As Boolean
    Public _CurTime As Integer
    Public _Terminate As Boolean
    Public _OrgVolR, _OrgVolL As Integer

    '曲名ウィンドウ (FormMini)
    Public _ScrnW, _ScrnH As Integer
    Public _Fm3W As Integer = 240
    Public _Fm3H As Integer = 17
    Public _EdgW As Integer = 10
    Public _TitleW As Integer = 130
    Public _Fm3Col As Color = Color.Blue
    Public _BMP_Base, _BMP_Mrg, _BMP_Prg As Bitmap
    Public _DurTimeStr As String = ""
    Public _RectL, _RectC, _RectR As Rectangle
    Public _InRectL, _InRectC, _InRectR As Boolean
    Public _ScrnPnt, _HookPnt, _PrvHookPnt As Point
    Public _F1HoverRun, _F1ResetRun, _F3HoverRun, _F3AftHovRun As Boolean
    Public _F3HoverInt As Integer = 600

    '予定とシャットダウン (ClsDB)
    Public _Scds As New List(Of _ScdStrc)
    Public _WkScd As _ScdStrc
    Public _Scd As String = ""
    Public _ScdP As String = ""
    Public _TmpDownTime, _TmpDownMode As Integer
    Public _RqTempDown, _RqShutDown2 As Boolean
    ''' <summary> The reserved shutdown or restart time as HHMM, 2230 for 22:30. </summary>
    Public _ShutDownTime As Integer
    ''' <summary> 1 shutdown, 2 restart. </summary>
    Public _ShutDownMode As Integer
#End Region

    Private Const _IniFile As String = "\OzMP3.ini"

#Region "起動"
    Public Sub Main()
        Application.EnableVisualStyles()
        _MyPath = Application.StartupPath
        _Start()
        Application.Run()
    End Sub

    ''' <summary>
    ''' Reads the settings, makes the speech engine, the forms and ClsDB once, loads the current
    ''' playlist and shows the main window (only its tray icon with トレイに起動) and the strip.
    ''' </summary>
    Public Sub _Start()
        _ScrnW = Screen.PrimaryScreen.WorkingArea.Right
        _ScrnH = Screen.PrimaryScreen.WorkingArea.Bottom
        Try
            _Voice = CreateObject("SAPI.SpVoice")
            _AlwVoice = True
        Catch ex As Exception
            _AlwVoice = False
            _LogOut(ex)
        End Try
        Dim _V As UInteger
        WinMM.waveOutGetVolume(IntPtr.Zero, _V)
        _OrgVolL = CInt(_V And &HFFFFUI)
        _OrgVolR = CInt(_V >> 16)

        _FormMain = New FormMain
        _FormMini = New FormMini
        _FormOpt = New FormOpt
        _FormScd = New FormScd
        _FormWarn = New FormWarn
        _ClsDB = New ClsDB
        ' Read after the forms are made: FormOpt's designer checks boxes whose handlers write
        ' settings.
        _IniIn()
        If _RqInfWinSmall Then _Fm3W = 240 Else _Fm3W = 300
        _TitleW = _Fm3W - 110
        ' The handles are made now, so the strip's timer and the drop thread reach these windows
        ' on their own thread even while they are hidden.
        Dim _H As IntPtr = _FormMain.Handle
        _H = _FormMini.Handle

        _ReadPlayList(_CurPL, 1)
        _FormMain._HSB_BaseVol.Value = _BaseVolMP3
        _FormMain.TopMost = _RqTop
        _StyleChg()
        _FormMini.Bounds = New Rectangle(_ScrnW - _Fm3W - 20, _ScrnH - _Fm3H - 10 - _RqOfset, _Fm3W, _Fm3H)
        _FormMain._NI.Visible = True
        If Not _RqTray Then _FormMain.Show()
        _MakTick()
    End Sub
#End Region

#Region "ログ"
    ''' <summary>
    ''' Appends the exception to OzMP3.log in the program's folder. It never throws.
    ''' </summary>
    Public Sub _LogOut(ByVal ex As Exception)
        Try
            File.AppendAllText(_MyPath & "\OzMP3.log", Now.ToString("yyyy/MM/dd HH:mm:ss ") & ex.ToString & vbNewLine)
        Catch
        End Try
    End Sub
#End Region

#Region "設定ファイル"
    ''' <summary>
    ''' Writes every setting as a Name=Value line of OzMP3.ini, then one Itm= line a zone.
    ''' </summary>
    Public Sub _IniOut()
        Try
            Dim _L As New List(Of String) From {
                "RqRnd=" & _RqRnd, "RqRptAll=" & _RqRptAll, "RqRptSel=" & _RqRptSel,
                "RqVoice=" & _RqVoice, "Rq24=" & _Rq24, "RqTray=" & _RqTray, "RqTtl=" & _RqTtl,
                "RqList=" & _RqList, "RqTop=" & _RqTop, "RqInfWin=" & _RqInfWin,
                "RqInfWinSmall=" & _RqInfWinSmall, "RqScd=" & _RqScd, "RqShutDown=" & _RqShutDown,
                "EnbHvr=" & _EnbHvr, "RqFlac=" & _RqFlac, "RqOgg=" & _RqOgg,
                "BaseVolAlm=" & _BaseVolAlm, "BaseVolMP3=" & _BaseVolMP3, "IntvM=" & _IntvM,
                "RqOfset=" & _RqOfset, "ScdPlc=" & _ScdPlc, "DftPL=" & _DftPL, "CurPL=" & _CurPL}
            For Each _I As _ItmStrc In _Itms
                Dim _F As New List(Of String)
                For Each _Fld In GetType(_ItmStrc).GetFields()
                    _F.Add(_Fld.Name & ":" & CStr(_Fld.GetValue(_I)))
                Next
                _L.Add("Itm=" & String.Join(vbTab, _F))
            Next
            File.WriteAllLines(_MyPath & _IniFile, _L, Encoding.UTF8)
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reads OzMP3.ini back; a setting missing from it, or the whole file on a first start, takes
    ''' its default.
    ''' </summary>
    Public Sub _IniIn()
        Dim _D As New Dictionary(Of String, String)
        _Itms.Clear()
        Try
            If File.Exists(_MyPath & _IniFile) Then
                For Each _Ln As String In File.ReadAllLines(_MyPath & _IniFile, Encoding.UTF8)
                    Dim _P As Integer = _Ln.IndexOf("=")
                    If _P < 1 Then Continue For
                    If _Ln.Substring(0, _P) = "Itm" Then
                        Dim _O As ValueType = New _ItmStrc     'ValueType: Object would hand SetValue a copy
                        For Each _Pair As String In _Ln.Substring(_P + 1).Split(CChar(vbTab))
                            Dim _Fld = GetType(_ItmStrc).GetField(_Pair.Substring(0, _Pair.IndexOf(":")))
                            If _Fld IsNot Nothing Then _Fld.SetValue(_O, Convert.ChangeType(_Pair.Substring(_Pair.IndexOf(":") + 1), _Fld.FieldType))
                        Next
                        _Itms.Add(CType(_O, _ItmStrc))
                    Else
                        _D(_Ln.Substring(0, _P)) = _Ln.Substring(_P + 1)
                    End If
                Next
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
        _RqRnd = _IniVal(_D, "RqRnd", False)
        _RqRptAll = _IniVal(_D, "RqRptAll", True)
        _RqRptSel = _IniVal(_D, "RqRptSel", False)
        _RqVoice = _IniVal(_D, "RqVoice", False)
        _Rq24 = _IniVal(_D, "Rq24", True)
        _RqTray = _IniVal(_D, "RqTray", False)
        _RqTtl = _IniVal(_D, "RqTtl", True)
        _RqList = _IniVal(_D, "RqList", True)
        _RqTop = _IniVal(_D, "RqTop", False)
        _RqInfWin = _IniVal(_D, "RqInfWin", True)
        _RqInfWinSmall = _IniVal(_D, "RqInfWinSmall", True)
        _RqScd = _IniVal(_D, "RqScd", False)
        _RqShutDown = _IniVal(_D, "RqShutDown", False)
        _EnbHvr = _IniVal(_D, "EnbHvr", False)
        _RqFlac = _IniVal(_D, "RqFlac", False)
        _RqOgg = _IniVal(_D, "RqOgg", False)
        _BaseVolAlm = _IniVal(_D, "BaseVolAlm", 50)
        _BaseVolMP3 = _IniVal(_D, "BaseVolMP3", 50)
        _IntvM = _IniVal(_D, "IntvM", 30)
        _RqOfset = _IniVal(_D, "RqOfset", 0)
        _ScdPlc = _IniVal(_D, "ScdPlc", "")
        _DftPL = _IniVal(_D, "DftPL", "Default")
        _CurPL = _IniVal(_D, "CurPL", _DftPL)
    End Sub

    Private Function _IniVal(Of T)(ByVal _D As Dictionary(Of String, String), ByVal _Key As String, ByVal _Dft As T) As T
        If _D.ContainsKey(_Key) Then Return CType(Convert.ChangeType(_D(_Key), GetType(T)), T)
        Return _Dft
    End Function
#End Region

#Region "プレイリスト"
    Private Function _PLPath(ByVal _Name As String) As String
        Return _MyPath & "\PlayList\OzMP3PlayList_" & _Name & ".txt"
    End Function

    ''' <summary>
    ''' Reads PlayList\OzMP3PlayList_name.txt, one entry a line as file, enable and done split by
    ''' tabs (a line with the file alone is enabled and not done). Mode 1 fills the current list and
    ''' the main window's list, mode 2 the list being made and FormOpt's list. A name with no file
    ''' reads as an empty list.
    ''' </summary>
    Public Sub _ReadPlayList(ByVal _Name As String, ByVal _Mode As Integer)
        Try
            Dim _PL As List(Of _PLStrc) = If(_Mode = 1, _PlayListCur, _PlayListMake)
            Dim _LB As ListBox = If(_Mode = 1, _FormMain._LB_PL_Cur, _FormOpt._LB_PL_Make)
            _PL.Clear()
            _LB.Items.Clear()
            If Not File.Exists(_PLPath(_Name)) Then Exit Sub
            For Each _Ln As String In File.ReadAllLines(_PLPath(_Name), Encoding.UTF8)
                If _Ln.Trim = "" Then Continue For
                Dim _S() As String = _Ln.Split(CChar(vbTab))
                _WkPL = Nothing
                _WkPL._File = _S(0)
                _WkPL._Enable = _S.Length < 2 OrElse CBool(_S(1))
                _WkPL._Done = _S.Length > 2 AndAlso CBool(_S(2))
                _PL.Add(_WkPL)
                _LB.Items.Add(If(_Mode = 1, Path.GetFileName(_WkPL._File), _WkPL._File))
            Next
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the list of the mode (1 current, 2 being made) to PlayList\OzMP3PlayList_name.txt.
    ''' </summary>
    Public Sub _PlayListOut(ByVal _Name As String, ByVal _Mode As Integer)
        Try
            Dim _L As New List(Of String)
            For Each _E As _PLStrc In If(_Mode = 1, _PlayListCur, _PlayListMake)
                _L.Add(_E._File & vbTab & _E._Enable & vbTab & _E._Done)
            Next
            Directory.CreateDirectory(_MyPath & "\PlayList")
            File.WriteAllLines(_PLPath(_Name), _L, Encoding.UTF8)
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Makes the named playlist the current one: the main list reloads and the play position goes
    ''' back to its start, where playing goes on.
    ''' </summary>
    Public Sub _CurPLChg(ByVal _Name As String)
        Try
            _CurPL = _Name
            _ReadPlayList(_Name, 1)
            _PlayPos = 0
            If _InPlay Then _FeedPlay("C")
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

End Module
