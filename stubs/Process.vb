' Stand-in for Process.Start of a web address. Debian's Mono 6.8 finds xdg-open for a URL but never
' runs it, and throws "Cannot find the specified file". In the global namespace, so Form1's
' Process.Start binds here first and hands the address to the desktop's opener, xdg-open.
Public Class Process
    Public Shared Sub Start(fileName As String)
        Diagnostics.Process.Start("xdg-open", """" & fileName & """")
    End Sub
End Class
