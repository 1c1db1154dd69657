' Stand-in for JPReverseConv, which on Windows asks the IME for the reading of Japanese text: it
' returns the text as given.

Public Module JPReverseConv

    Public Function Main(ByVal _Src As String) As String
        Return _Src
    End Function

End Module
