' Stand-in, built only off Windows, for Process.Start with a web address: Debian's Mono 6.8 finds
' xdg-open for it but never starts it, and throws Win32Exception. This hands the address to xdg-open.
Friend Class Process
    Public Shared Function Start(ByVal fileName As String) As System.Diagnostics.Process
        Return System.Diagnostics.Process.Start("xdg-open", """" & fileName & """")
    End Function
End Class
