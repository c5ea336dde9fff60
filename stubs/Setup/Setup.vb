' Stand-in for the Admin and Client setup programs (Admin\setup.exe, Client\setup.exe) that the
' launcher starts: they are other programs. It only records in setup.log beside itself that it
' was started and from which folder.
Module Setup
    Sub Main()
        ' Started by a backslash path under Mono, the location keeps its backslashes.
        Dim folder As String = Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location.Replace("\"c, Path.DirectorySeparatorChar))
        File.AppendAllText(Path.Combine(folder, "setup.log"), "started from " & folder & Environment.NewLine)
    End Sub
End Module
