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

    <Theory>
    <InlineData("Admin")>
    <InlineData("Client")>
    Public Sub AMissingSetupIsReported(ByVal folder As String)
        Using frm As New frmMain, answers As New Dialogs
            frm.AppPath = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Images")
            frm.Show()
            If folder = "Admin" Then frm.btnAdmin.PerformClick() Else frm.btnClient.PerformClick()
            Assert.Equal(1, answers.Messages.Count)
        End Using
    End Sub

    ''' <summary>
    ''' Clicks Help Me or the vendor's link and returns what the desktop's opener was handed.
    ''' </summary>
    Private Shared Function Opened(ByVal click As Action(Of frmMain)) As String()
        Opener.Reset()
        Using frm As New frmMain
            frm.AppPath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
            frm.Show()
            click(frm)
        End Using
        Return Opener.Handed()
    End Function

    <Fact>
    Public Sub HelpMeOpensTheLaunchersHelpFile()
        Dim help = Opened(Sub(frm) frm.btnHelp.PerformClick()).Single()
        Assert.Equal(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ElreRo.chm"), help)
        Assert.True(File.Exists(help))
    End Sub

    <Fact>
    Public Sub LinkOpensTheVendorsAddress()
        Dim link = Opened(Sub(frm) GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.LinkURL, {New LinkLabelLinkClickedEventArgs(frm.LinkURL.Links(0))}))
        Assert.Equal({"http://www.vendorsite.example"}, link)
    End Sub

    <Fact>
    Public Sub ExitClosesTheLauncher()
        Dim frm As New frmMain
        frm.Show()
        frm.btnExit.PerformClick()
        Assert.True(frm.IsDisposed)
    End Sub
End Class
