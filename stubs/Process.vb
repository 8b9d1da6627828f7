' Stand-in for System.Diagnostics.Process. Under Mono 6.8, Process.Start cannot open a web
' address (it throws Win32Exception "Cannot find the specified file"), and the program's web
' links would end it. The program calls only Process.Start(address); this hands the address to
' the desktop's opener, xdg-open (Debian package xdg-utils), through the VB run-time's Shell.
Namespace Global.System.Diagnostics

    Public Class Process
        Public Shared Sub Start(ByVal fileName As String)
            Shell("xdg-open " & fileName, AppWinStyle.NormalFocus, False)
        End Sub
    End Class

End Namespace
