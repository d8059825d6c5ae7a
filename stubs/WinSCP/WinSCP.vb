' Stand-in for WinSCP (WinSCPnet.dll and WinSCP.exe). The program calls nothing of WinSCP; its start
' only checks that both files stand beside GalroFen.exe. This one file builds both of them.
Namespace WinSCP
    Module StandIn
        Sub Main()
        End Sub
    End Module
End Namespace
