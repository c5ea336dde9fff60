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
    ''' </summary>
    Private Sub Application_Idle(ByVal sender As Object, ByVal e As EventArgs)
        Dim Dialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
        For Each f As Form In Application.OpenForms
            If Not f.Enabled AndAlso (Dialog Is Nothing OrElse f Is Dialog) Then f.Enabled = True
        Next
    End Sub

    Private Sub MDIMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmLogIn.ShowDialog()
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
