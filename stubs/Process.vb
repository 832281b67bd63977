' Stand-in for System.Diagnostics.Process.Start of a web address on a system whose Mono cannot
' shell-execute it (Mono on Linux throws "Cannot find the specified file"). Compiled into the
' program only when it is not built on Windows; the program's own type is bound before the
' framework's, so its callers reach it unchanged.
Namespace Global.System.Diagnostics

    Friend Class Process

        ''' <summary>
        ''' Hands the address to the desktop's browser through xdg-open (xdg-utils) and goes on.
        ''' </summary>
        Shared Function Start(ByVal sFileName As String) As Process
            Shell("xdg-open """ & sFileName & """", AppWinStyle.NormalFocus)
            Return Nothing
        End Function

    End Class

End Namespace
