Public Class MDIMain

    ''' <summary>
    ''' The status date and time are set here, before anything uses modGen, whose MainDate and
    ''' MainTime read them once at its first use.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        toolPack.Text = My.Settings.Pack
        StatusDate.Text = Today.ToShortDateString
        StatusTime.Text = TimeOfDay.ToLongTimeString
        AddHandler Application.Idle, AddressOf Application_Idle
    End Sub

    ''' <summary>
    ''' Under Mono a dialog that disposes itself, as most forms here do to close, leaves the windows
    ''' it disabled as they were; once idle, those that no open dialog holds are enabled again.
    ''' The remote send threads open and close dialogs meanwhile, so a copy of the open forms is
    ''' walked, taken under the lock that Mono holds while it adds or removes one, and each thread,
    ''' idle in its own loop, enables only its own windows.
    ''' </summary>
    Private Sub Application_Idle(ByVal sender As Object, ByVal e As EventArgs)
        Dim Forms As Form()
        SyncLock Application.OpenForms
            Forms = Application.OpenForms.Cast(Of Form)().ToArray()
        End SyncLock
        Dim Dialog As Form = Forms.LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
        For Each f As Form In Forms
            If Not f.Enabled AndAlso Not f.InvokeRequired AndAlso (Dialog Is Nothing OrElse f Is Dialog) Then f.Enabled = True
        Next
    End Sub

    ''' <summary>
    ''' While the log-in is open, its Application.Exit closes this window; under Mono that ends only
    ''' the dialog's loop and leaves the program's running, so the window stays and closes after it.
    ''' </summary>
    Private Sub MDIMain_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        LogInOpen = True
        frmLogIn.ShowDialog()
        LogInOpen = False
        If ExitAsked Then
            ' Enabled again first, as the dialog's Dispose leaves it disabled and Close passes over it.
            Enabled = True
            Close()
        End If
    End Sub

    Private LogInOpen, ExitAsked As Boolean

    Private Sub MDIMain_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ExitAsked = LogInOpen
        e.Cancel = LogInOpen
    End Sub

    ''' <summary>
    ''' Opens the console of the edition shown in toolPack.
    ''' </summary>
    Private Sub mnuConsole_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConsole.Click
        Dim frmConsole As Form
        If toolPack.Text = "Home" Then
            frmConsole = frmMainInternetHome
        ElseIf toolPack.Text = "MC" Then
            frmConsole = frmMainInternetMC
        ElseIf toolPack.Text = "10Pack" Then
            frmConsole = frmMainInternet
        Else
            frmConsole = frmMainInternet20
        End If
        frmConsole.MdiParent = Me
        frmConsole.Show()
    End Sub

    Private Sub mnuMonitor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMonitor.Click
        frmPCMonitor.ShowDialog()
    End Sub

    Private Sub mnuRemoteCon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRemoteCon.Click
        frmPCRemoteCon.ShowDialog()
    End Sub

    Private Sub mnuBatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBatch.Click
        frmPCRemoteBatch.ShowDialog()
    End Sub

    Private Sub mnuIPAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuIPAdd.Click
        frmIPAdd.ShowDialog()
    End Sub

    Private Sub mnuReports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReports.Click
        frmReportSummary.ShowDialog()
    End Sub

    Private Sub mnuNetwork_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNetwork.Click
        Wgroup = New SystemInfo().GetDomain()
        tvNetwork.Visible = True
        pnlNetwork.Visible = True
        Dim NetList As New ListNetworkComputers(Wgroup, tvNetwork, pnlNetwork)
        NetList.ListComputers()
    End Sub

    Private Sub mnuReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReset.Click
        Dim Msg As Integer
        Msg = MsgBox("Sure to reset all data?", MsgBoxStyle.YesNo)
        If Msg = MsgBoxResult.Yes Then
            ResetData()
        End If
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub
End Class
