Imports EvbeLio

Public Class EvbeLioTests

    ''' <summary>
    ''' Waits for the setup stand-in of the folder to record its start.
    ''' </summary>
    Private Shared Function SetupLog(ByVal folder As String) As String
        Dim log As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, folder, "setup.log")
        For i As Integer = 1 To 200
            If File.Exists(log) Then Return File.ReadAllText(log)
            Threading.Thread.Sleep(100)
        Next
        Return ""
    End Function

    <Theory>
    <InlineData("Admin")>
    <InlineData("Client")>
    Public Sub InstallationStartsTheSetupOfItsFolder(ByVal folder As String)
        File.Delete(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, folder, "setup.log"))
        Using frm As New frmMain
            frm.AppPath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
            frm.Show()
            If folder = "Admin" Then frm.btnAdmin.PerformClick() Else frm.btnClient.PerformClick()
        End Using
        Assert.Contains(Path.DirectorySeparatorChar & folder, SetupLog(folder))
    End Sub

    <Fact>
    Public Sub ExitClosesTheLauncher()
        Dim frm As New frmMain
        frm.Show()
        frm.btnExit.PerformClick()
        Assert.True(frm.IsDisposed)
    End Sub
End Class
