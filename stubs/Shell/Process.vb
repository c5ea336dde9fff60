' Stand-in for the Windows shell's open-with, which Process.Start hands a document, a share file
' or a web address to, and which Mono does not carry out here. EvbeLio and ElreRo compile this
' file in on non-Windows builds, in their root namespace, so that their own Process.Start calls
' reach it. A program (.exe) still starts as before; anything else goes to xdg-open, the
' desktop's opener, as the path Mono reads (\\host\ElreRo\img.bmp is /host/ElreRo/img.bmp).
Friend Class Process
    Public Shared Function Start(ByVal fileName As String) As System.Diagnostics.Process
        If fileName.EndsWith(".exe", StringComparison.OrdinalIgnoreCase) Then Return System.Diagnostics.Process.Start(fileName)
        Dim path As String = fileName.Replace("\"c, "/"c)
        If path.StartsWith("//") Then path = path.Substring(1)
        Return System.Diagnostics.Process.Start(New ProcessStartInfo("xdg-open", """" & path & """") With {.UseShellExecute = False})
    End Function
End Class
