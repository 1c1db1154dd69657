' Stand-in for Windows Media Player (WMPLib), a renderer not to be had here. It plays no sound:
' it prints each URL it is given, takes a .wav file's length from its header, lets the position
' run while playing and reports the end of the track through playState.
Imports System.Diagnostics
Imports System.IO

Namespace WMPLib

    Public Enum WMPPlayState
        wmppsUndefined = 0
        wmppsStopped = 1
        wmppsPaused = 2
        wmppsPlaying = 3
        wmppsMediaEnded = 8
        wmppsReady = 10
    End Enum

    Public Interface IWMPControls
        Sub play()
        Sub pause()
        Sub [stop]()
        Property currentPosition As Double
    End Interface

    Public Interface IWMPSettings
        Property volume As Integer
        Property mute As Boolean
    End Interface

    Public Interface IWMPMedia
        ReadOnly Property duration As Double
    End Interface

    ''' <summary>
    ''' One object serves as the player, its controls, its settings and its current media.
    ''' </summary>
    Public Class WindowsMediaPlayer
        Implements IWMPControls, IWMPSettings, IWMPMedia

        Private _URL As String = ""
        Private _Dur As Double
        Private _Pos As Double
        Private ReadOnly _Run As New Stopwatch
        Private _State As WMPPlayState = WMPPlayState.wmppsUndefined

        Public Property URL As String
            Get
                Return _URL
            End Get
            Set(ByVal value As String)
                Console.WriteLine("WMP URL: " & value)
                _URL = value
                _Dur = _WavLength(value)
                _Pos = 0
                _Run.Reset()
                _State = WMPPlayState.wmppsReady
            End Set
        End Property

        Public ReadOnly Property controls As IWMPControls
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property settings As IWMPSettings
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property currentMedia As IWMPMedia
            Get
                Return Me
            End Get
        End Property

        ''' <summary>
        ''' Playing turns into MediaEnded once the position has reached a known length.
        ''' </summary>
        Public ReadOnly Property playState As WMPPlayState
            Get
                If _State = WMPPlayState.wmppsPlaying AndAlso _Dur > 0 AndAlso currentPosition >= _Dur Then
                    _Run.Reset()
                    _Pos = 0
                    _State = WMPPlayState.wmppsMediaEnded
                End If
                Return _State
            End Get
        End Property

        Public Sub play() Implements IWMPControls.play
            If _URL = "" Then Exit Sub
            _Run.Start()
            _State = WMPPlayState.wmppsPlaying
        End Sub

        Public Sub pause() Implements IWMPControls.pause
            _Pos = currentPosition
            _Run.Reset()
            _State = WMPPlayState.wmppsPaused
        End Sub

        Public Sub [stop]() Implements IWMPControls.stop
            _Pos = 0
            _Run.Reset()
            _State = WMPPlayState.wmppsStopped
        End Sub

        ''' <summary>
        ''' Seconds into the track: the position held plus the time run since play, never past a
        ''' known length.
        ''' </summary>
        Public Property currentPosition As Double Implements IWMPControls.currentPosition
            Get
                Dim _P As Double = _Pos + _Run.Elapsed.TotalSeconds
                If _Dur > 0 AndAlso _P > _Dur Then _P = _Dur
                Return _P
            End Get
            Set(ByVal value As Double)
                _Pos = value
                If _Run.IsRunning Then _Run.Restart()
            End Set
        End Property

        Public Property volume As Integer = 100 Implements IWMPSettings.volume

        Public Property mute As Boolean Implements IWMPSettings.mute

        ''' <summary>
        ''' Length in seconds; 0 when it could not be read (not a .wav file), and such a track never
        ''' ends by itself.
        ''' </summary>
        Public ReadOnly Property duration As Double Implements IWMPMedia.duration
            Get
                Return _Dur
            End Get
        End Property

        ''' <summary>
        ''' Reads the RIFF chunks: the byte rate from "fmt " and the size of "data".
        ''' </summary>
        Private Shared Function _WavLength(ByVal _File As String) As Double
            Try
                Using _R As New BinaryReader(File.OpenRead(_File))
                    If New String(_R.ReadChars(4)) <> "RIFF" Then Return 0
                    _R.ReadInt32()
                    If New String(_R.ReadChars(4)) <> "WAVE" Then Return 0
                    Dim _Rate As Integer = 0
                    Do While _R.BaseStream.Position + 8 <= _R.BaseStream.Length
                        Dim _Id As New String(_R.ReadChars(4))
                        Dim _Size As Integer = _R.ReadInt32()
                        If _Id = "fmt " Then
                            _R.ReadBytes(8)
                            _Rate = _R.ReadInt32()
                            _R.ReadBytes(_Size - 12)
                        ElseIf _Id = "data" Then
                            If _Rate > 0 Then Return _Size / _Rate
                            Return 0
                        Else
                            _R.ReadBytes(_Size)
                        End If
                    Loop
                End Using
            Catch ex As Exception
            End Try
            Return 0
        End Function

    End Class

End Namespace
