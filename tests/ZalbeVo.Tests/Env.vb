''' <summary>
''' Starts the program as Sub Main does, in a folder of its own, with the strip's timer and the
''' clock left to the tests; and small helpers: wav files, playlists, standard output.
''' </summary>
Public Module Env

    Public Sub Start(Optional ByVal _Ini As String = Nothing, Optional ByVal _Wavs As Integer = 0)
        For Each _F As Form In Application.OpenForms.Cast(Of Form).ToList
            _F.Dispose()
        Next
        _MyPath = Path.Combine(Path.GetTempPath(), "zv" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(_MyPath & "/PlayList")
        If _Ini IsNot Nothing Then File.WriteAllText(_MyPath & "/OzMP3.ini", _Ini)
        If _Wavs > 0 Then PlayList("Default", Enumerable.Range(0, _Wavs).Select(Function(i) Wav("t" & i & ".wav", 0.3)).ToArray)
        _InPlay = False : _InPause = False : _InIntrpt = False : _InDrop = False
        _PlayPos = 0 : _Terminate = False : _Scd = "" : _Scds.Clear() : _RqShutDown2 = False
        _Start()
        _FormMini._Timer.Stop()
        _FormMain._Tim_Clock.Stop()
    End Sub

    ''' <summary> A silent PCM .wav of the given length in the program's folder. </summary>
    Public Function Wav(ByVal _Name As String, ByVal _Sec As Double) As String
        Dim _P As String = Path.Combine(_MyPath, _Name)
        Dim _N As Integer = CInt(8000 * _Sec)
        Using _W As New BinaryWriter(File.Create(_P))
            _W.Write("RIFF".ToCharArray) : _W.Write(36 + _N) : _W.Write("WAVEfmt ".ToCharArray)
            _W.Write(16) : _W.Write(CShort(1)) : _W.Write(CShort(1)) : _W.Write(8000) : _W.Write(8000)
            _W.Write(CShort(1)) : _W.Write(CShort(8)) : _W.Write("data".ToCharArray) : _W.Write(_N)
            _W.Write(New Byte(_N - 1) {})
        End Using
        Return _P
    End Function

    Public Sub PlayList(ByVal _Name As String, ByVal _Files() As String)
        File.WriteAllLines(_MyPath & "/PlayList/OzMP3PlayList_" & _Name & ".txt", _Files)
    End Sub

    ''' <summary> What the action wrote to standard output (the stand-ins print there). </summary>
    Public Function Out(ByVal _Act As Action) As String
        Dim _Old As TextWriter = Console.Out
        Dim _SW As New StringWriter
        Console.SetOut(_SW)
        Try
            _Act()
        Finally
            Console.SetOut(_Old)
        End Try
        Return _SW.ToString
    End Function

    ''' <summary> Runs a private handler of a form, as its event would. </summary>
    Public Sub Fire(ByVal _Obj As Object, ByVal _Name As String, Optional ByVal _E As Object = Nothing)
        _Obj.GetType.GetMethod(_Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).Invoke(_Obj, New Object() {_Obj, _E})
    End Sub

End Module
