' Stand-in for the speech engine (SAPI's SpVoice, reached by CreateObject("SAPI.SpVoice")), a host
' not to be had here: it speaks nothing and prints the text it is given with its volume.
Imports System.Runtime.InteropServices

Namespace SpeechLib

    <ProgId("SAPI.SpVoice")>
    Public Class SpVoice

        ''' <summary>
        ''' 0 to 100, as the real engine takes it.
        ''' </summary>
        Public Property Volume As Integer = 100

        Public Function Speak(ByVal Text As String, Optional ByVal Flags As Integer = 0) As Integer
            Console.WriteLine("SpVoice.Speak (volume " & Volume.ToString & "): " & Text)
            Return 1
        End Function

    End Class

End Namespace
