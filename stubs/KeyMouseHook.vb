' Stand-in for the global keyboard and mouse hook behind _KMH, which is Windows-only: it keeps the
' two switches the strip sets and hooks nothing.

Public Class KeyMouseHook

    Public Property CheckMouse As Boolean

    Public Property CheckKey As Boolean

End Class
