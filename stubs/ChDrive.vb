' Stand-in for Microsoft.VisualBasic.FileSystem.ChDrive on a system without drive letters (Mono on
' Linux). Compiled into the program only when it is not built on Windows; its callers in the root
' namespace reach this module before the imported Microsoft.VisualBasic.
Module ChDriveStandIn

    ''' <summary>
    ''' A path that starts with a drive letter goes on to the runtime's ChDrive; a Unix path has no
    ''' drive to change.
    ''' </summary>
    Sub ChDrive(ByVal Drive As String)
        If Drive Like "[A-Za-z]:*" Then Microsoft.VisualBasic.FileSystem.ChDrive(Drive)
    End Sub

End Module
