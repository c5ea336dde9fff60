Imports ElreRo.My

Public Class RemoteTests
    Implements IDisposable

    Private ReadOnly Agent As New AgentProgram
    Private Const Executed As String = "Operation has been executed on client PC!"

    Public Sub New()
        Db.Fresh()
        Db.Query("Update IPAdd Set IPAdd = '127.0.0.1' Where PCNo In ('PC-01', 'PC-02')")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Agent.Dispose()
    End Sub

    ''' <summary>
    ''' Opens the monitor from the main window, picks PC-01 in its list and sends the command.
    ''' </summary>
    Private Function Monitor(ByVal radio As String, ByVal onDialogs As Action(Of Dialogs)) As Dialogs
        Dim answers As New Dialogs
        onDialogs?.Invoke(answers)
        answers.On("frmPCMonitor", Sub(f)
                                       Dim frm = DirectCast(f, ElreRo.frmPCMonitor)
                                       Assert.Equal(20, frm.lv.Items.Count)
                                       frm.lv.Items(0).Selected = True
                                       App.Click(frm.lv)
                                       DirectCast(Part(frm, radio), RadioButton).Checked = True
                                       frm.btnOK.PerformClick()
                                       ' The monitor's own loop runs while the command executes, as for the user.
                                       Dim until = Date.Now.AddSeconds(10)
                                       Dim executing As New Timer With {.Interval = 50, .Enabled = True}
                                       AddHandler executing.Tick, Sub()
                                                                      If Not answers.Messages.Contains(Executed) AndAlso Date.Now < until Then Return
                                                                      executing.Dispose()
                                                                      frm.btnExit.PerformClick()
                                                                  End Sub
                                   End Sub)
        App.Main().mnuMonitor.PerformClick()
        Return answers
    End Function

    <Theory>
    <InlineData("rbShutdown", "###SHUTDOWN###")>
    <InlineData("rbReboot", "###REBOOT###")>
    <InlineData("rbLogOff", "###LOGOFF###")>
    <InlineData("rbWarning", "###WARNING1###")>
    <InlineData("rbWarnLast", "###WARNING2###")>
    <InlineData("rbBlock", "###BLOCKSCREEN###")>
    <InlineData("rbStart", "###STARTPC###")>
    <InlineData("radTest", "###TEST###")>
    Public Sub MonitorSendsTheChosenCommandToThePC(ByVal radio As String, ByVal line As String)
        Using answers = Monitor(radio, Nothing)
            Assert.Contains(Executed, answers.Messages)
        End Using
        Assert.True(Agent.Got(line))
    End Sub

    <Fact>
    Public Sub MonitorRefusesAnEmptyAddress()
        Using answers As New Dialogs
            answers.On("frmPCMonitor", Sub(f)
                                           Dim frm = DirectCast(f, ElreRo.frmPCMonitor)
                                           frm.txtClientIP.Text = ""
                                           frm.btnOK.PerformClick()
                                           frm.btnExit.PerformClick()
                                       End Sub)
            App.Main().mnuMonitor.PerformClick()
            Assert.Equal({"Select Client PC!"}, answers.Messages)
        End Using
    End Sub

    ''' <summary>
    ''' The dialogs open and close on the monitor's send thread while the main window is open, and
    ''' nothing but the executed message is shown.
    ''' </summary>
    <Fact>
    Public Sub ScreenCaptureAndProcessListComeFromThePCsShare()
        Dim programs As New List(Of String)
        Opener.Reset()
        Using answers = Monitor("rbScrCap", Sub(a) a.On("frmScrCap", Sub(f)
                                                                        Assert.Equal("127.0.0.1", f.Text)
                                                                        Dim btnCap = DirectCast(Part(f, "btnCap"), Button)
                                                                        btnCap.PerformClick()
                                                                        btnCap.PerformClick()
                                                                    End Sub))
            Assert.Equal({Executed}, answers.Messages)
        End Using
        Assert.Equal({Path.Combine(AgentProgram.Share, "img.bmp")}, Opener.Handed())
        Using capture As New Bitmap(Path.Combine(AgentProgram.Share, "img.bmp"))
            Assert.Equal(Screen.PrimaryScreen.Bounds.Size, capture.Size)
        End Using
        Using answers = Monitor("rbProcess", Sub(a) a.On("frmViewProgram", Sub(f)
                                                                               Dim btnView = DirectCast(Part(f, "btnView"), Button)
                                                                               btnView.PerformClick()
                                                                               programs.AddRange(DirectCast(Part(f, "LBox"), ListBox).Items.Cast(Of String))
                                                                               btnView.PerformClick()
                                                                           End Sub))
            Assert.Equal({Executed}, answers.Messages)
        End Using
        Assert.NotEmpty(programs)
        Assert.Equal(File.ReadAllLines(Path.Combine(AgentProgram.Share, "proc.txt")).Where(Function(l) l <> ""), programs)
    End Sub

    <Fact>
    Public Sub AFailedCaptureShowsTheErrorDialog()
        Dim reported As String = Nothing
        Using answers As New Dialogs
            answers.On("frmErrorSend", Sub(f)
                                           reported = DirectCast(f, ElreRo.frmErrorSend).lblError.Text
                                           f.Close()
                                       End Sub)
            Dim frm = MyProject.Forms.frmScrCap
            frm.Text = "no-such-pc.invalid"
            frm.Show()
            frm.btnCap.PerformClick()
        End Using
        Assert.NotEmpty(reported)
    End Sub

    <Fact>
    Public Sub SavedAddressIsStoredAndListedInTheMonitor()
        Using answers As New Dialogs
            answers.On("frmIPAdd", Sub(f)
                                       Dim frm = DirectCast(f, ElreRo.frmIPAdd)
                                       frm.lv.Items(2).Selected = True
                                       frm.btnEdit.PerformClick()
                                       Assert.Equal("PC-03", frm.txtPCNo.Text)
                                       frm.txtIPAdd.Text = "127.0.0.3"
                                       frm.btnSave.PerformClick()
                                       Assert.Equal("127.0.0.3", frm.lv.Items(2).SubItems(1).Text)
                                       frm.btnClose.PerformClick()
                                   End Sub)
            App.Main().mnuIPAdd.PerformClick()
        End Using
        Assert.Equal("127.0.0.3", Db.Scalar("Select IPAdd From IPAdd Where PCNo = 'PC-03'"))
        Dim listed = MyProject.Forms.frmPCMonitor.lv.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "PC-03")
        Assert.Equal("127.0.0.3", listed.SubItems(1).Text)
    End Sub

    <Fact>
    Public Sub EditWithNoRowSelectedLeavesTheListOpen()
        Using answers As New Dialogs
            answers.On("frmIPAdd", Sub(f)
                                       Dim frm = DirectCast(f, ElreRo.frmIPAdd)
                                       frm.lv.Items(2).Selected = True
                                       frm.lv.Items(2).Selected = False
                                       frm.btnEdit.PerformClick()
                                       Assert.True(frm.lv.Enabled)
                                       Assert.False(frm.btnSave.Enabled)
                                       frm.btnClose.PerformClick()
                                   End Sub)
            App.Main().mnuIPAdd.PerformClick()
            Assert.Equal({"Select"}, answers.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub BatchControlSendsTheCommandToEachChosenPC()
        Using answers As New Dialogs
            answers.On("frmPCRemoteBatch", Sub(f)
                                               Dim frm = DirectCast(f, ElreRo.frmPCRemoteBatch)
                                               frm.btnAddAll.PerformClick()
                                               Assert.Equal(20, frm.lstIPTo.Items.Count)
                                               frm.btnDelAll.PerformClick()
                                               Assert.Equal(0, frm.lstIPTo.Items.Count)
                                               For Each pc In {0, 1}
                                                   frm.lstIPFrom.SelectedItem = "127.0.0.1"
                                                   frm.btnAdd.PerformClick()
                                               Next
                                               frm.lstIPFrom.SelectedIndex = 0
                                               frm.btnAdd.PerformClick()
                                               frm.lstIPTo.SelectedItem = "127.0.0.1"
                                               frm.btnDel.PerformClick()
                                               Assert.Equal(2, frm.lstIPTo.Items.Count)
                                               frm.radLock.Checked = True
                                               frm.btnExecute.PerformClick()
                                               Dialogs.WaitFor(Function() answers.Messages.Count > 1)
                                               frm.btnCancel.PerformClick()
                                           End Sub)
            App.Main().mnuBatch.PerformClick()
            ' The PC with no address is refused and the other gets the command.
            Assert.Equal(2, answers.Messages.Count)
            Assert.Contains(Executed, answers.Messages)
        End Using
        Assert.Equal(1, Agent.Lines.Where(Function(l) l = "###BLOCKSCREEN###").Count)
    End Sub

    <Fact>
    Public Sub RemoteControlByNameOpensThePCsRunningPrograms()
        Opener.Reset()
        Using answers As New Dialogs
            answers.On("frmPCRemoteCon", Sub(f)
                                             Dim frm = DirectCast(f, ElreRo.frmPCRemoteCon)
                                             Assert.Contains(Net.Dns.GetHostName(), frm.LBox.Items.Cast(Of String))
                                             frm.LBox.SelectedItem = "localhost"
                                             frm.rbProcess.Checked = True
                                             frm.btnOK.PerformClick()
                                             Dialogs.WaitFor(Function() answers.Messages.Count > 0)
                                             frm.btnClose.PerformClick()
                                         End Sub)
            answers.On("frmRunProg", Sub(f)
                                         Dim btnOK = DirectCast(Part(f, "btnOK"), Button)
                                         btnOK.PerformClick()
                                         btnOK.PerformClick()
                                     End Sub)
            App.Main().mnuRemoteCon.PerformClick()
            Assert.Equal({Executed}, answers.Messages)
        End Using
        Assert.True(Agent.Got("###PROCESSRUN###"))
        Dim handed = Opener.Handed().Single()
        Assert.Equal(Path.Combine(AgentProgram.Share, "proc.txt"), handed)
        Assert.True(File.Exists(handed))
    End Sub

    <Fact>
    Public Sub NetworkViewShowsEachComputerWithItsPingState()
        Dim main = App.Main()
        main.mnuNetwork.PerformClick()
        Dim root = main.tvNetwork.Nodes.Cast(Of TreeNode).Single()
        Assert.NotEmpty(root.Text)
        Dim tiles = main.pnlNetwork.Controls.Cast(Of ElreRo.NetComp).ToList()
        Assert.Equal(root.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text), tiles.Select(Function(t) t.MachineName))
        Assert.Equal(ElreRo.NetComp.UserStatus.Online, tiles.Single(Function(t) t.MachineName = "localhost").Status)
        Using answers As New Dialogs
            answers.On("frmPCMonitor", Sub(f)
                                           Assert.Equal("localhost", DirectCast(f, ElreRo.frmPCMonitor).txtPCNo.Text)
                                           Assert.Equal("127.0.0.1", DirectCast(f, ElreRo.frmPCMonitor).txtClientIP.Text)
                                           f.Dispose()
                                       End Sub)
            Dim tile = tiles.Single(Function(t) t.MachineName = "localhost")
            tile.LblMachineName.Links(0).Start = 0
            GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(tile.LblMachineName, {New LinkLabelLinkClickedEventArgs(tile.LblMachineName.Links(0))})
        End Using
    End Sub
End Class
