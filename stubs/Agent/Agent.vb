' Stand-in for the client PC agent, the program on each cafe PC that listens on TCP port 63000
' and is not part of this project. It listens on this machine's loopback address, prints each
' command line it gets and answers ###OK###. For a screen capture it writes a capture of the
' display as img.bmp, for a process list the names of the running processes as proc.txt, both
' into the PC's share folder \\<host>\ElreRo\ where the console reads them.
Module Agent
    Sub Main()
        Dim listener As New TcpListener(IPAddress.Loopback, 63000)
        listener.Start()
        Console.WriteLine("Listening on " & listener.LocalEndpoint.ToString())
        Do
            Using client = listener.AcceptTcpClient(), stream = client.GetStream()
                Dim command = New StreamReader(stream).ReadLine()
                Console.WriteLine(command)
                ' The console names the share by the host name its address resolves to.
                Dim host = Dns.GetHostEntry(CType(client.Client.LocalEndPoint, IPEndPoint).Address).HostName
                Dim share = Path.Combine(New String(Path.DirectorySeparatorChar, 2) & host, "ElreRo")
                Try
                    If command = "###SCREENCAPTURE###" Then
                        Directory.CreateDirectory(share)
                        Dim bounds = Windows.Forms.Screen.PrimaryScreen.Bounds
                        Using capture As New Bitmap(bounds.Width, bounds.Height), g = Graphics.FromImage(capture)
                            g.CopyFromScreen(bounds.Location, Point.Empty, bounds.Size)
                            capture.Save(Path.Combine(share, "img.bmp"), Imaging.ImageFormat.Bmp)
                        End Using
                    ElseIf command = "###PROCESSRUN###" Then
                        Directory.CreateDirectory(share)
                        File.WriteAllLines(Path.Combine(share, "proc.txt"), Process.GetProcesses().Select(Function(p) p.ProcessName))
                    End If
                    Dim writer As New StreamWriter(stream)
                    writer.WriteLine("###OK###")
                    writer.Flush()
                Catch ex As Exception
                    Console.WriteLine(ex.Message)
                End Try
            End Using
        Loop
    End Sub
End Module
