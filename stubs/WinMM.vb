' Stand-in for the sound device's wave-out volume of winmm.dll (waveOutGetVolume /
' waveOutSetVolume): it keeps the levels it is given and changes no sound on this machine.

Public NotInheritable Class WinMM

    ''' <summary>
    ''' Low word left, high word right, each 0 to &amp;HFFFF; full volume at first.
    ''' </summary>
    Private Shared _Vol As UInteger = &HFFFFFFFFUI

    Public Shared Function waveOutGetVolume(ByVal hwo As IntPtr, ByRef dwVolume As UInteger) As Integer
        dwVolume = _Vol
        Return 0
    End Function

    Public Shared Function waveOutSetVolume(ByVal hwo As IntPtr, ByVal dwVolume As UInteger) As Integer
        _Vol = dwVolume
        Return 0
    End Function

End Class
