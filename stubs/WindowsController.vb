' Stand-in for the operating system's log-off, restart, shut-down, stand-by and hibernate calls.
' It never acts on the machine: it writes the requested action and the force flag to standard
' output, and does nothing else.
Public Enum RestartOptions
    LogOff
    Restart
    ShutDown
    Suspend
    Hibernate
End Enum

Public Class WindowsController
    Public Shared Sub ExitWindows(ByVal how As RestartOptions, ByVal force As Boolean)
        Console.WriteLine("ExitWindows: " & how.ToString & ", force " & force.ToString)
    End Sub
End Class
