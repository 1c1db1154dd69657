' Stand-in for the system shutdown and restart of user32.dll (ExitWindowsEx), a host action: it
' prints the request to standard output and never stops this machine.

Public NotInheritable Class User32

    Public Const EWX_SHUTDOWN As Integer = 1
    Public Const EWX_REBOOT As Integer = 2

    Public Shared Function ExitWindowsEx(ByVal uFlags As Integer, ByVal dwReason As Integer) As Boolean
        Console.WriteLine("ExitWindowsEx: " & If(uFlags = EWX_REBOOT, "restart", "shutdown") & " requested")
        Return True
    End Function

End Class
