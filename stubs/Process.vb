' Stand-in for the shell's hand-off of an address to the system's browser, a host program. Under
' Mono, Process.Start with an address looks for a file of that name and fails, so this class takes
' the place of the framework's for the program's unqualified calls: it hands the address to
' xdg-open, which opens the user's browser (or the program that BROWSER names).
Public Class Process

    Public Shared Function Start(ByVal fileName As String) As System.Diagnostics.Process
        Return System.Diagnostics.Process.Start("xdg-open", """" & fileName & """")
    End Function
End Class
