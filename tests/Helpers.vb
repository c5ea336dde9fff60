Imports System.Data.Common
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Points ElreRo at a fresh copy of the seed database and reads or writes it directly.
''' </summary>
Public Module Db
    Public ReadOnly Folder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Database")
    Public ReadOnly WorkFile As String = Path.Combine(Folder, "DBElreRo.mdb")

    Public Sub Fresh()
        File.Copy(Path.Combine(Folder, "Seed.mdb"), WorkFile, True)
        ElreRo.ModDBConn.DBPath = WorkFile & ";"
    End Sub

    Public Function Query(ByVal sql As String) As DataTable
        Using conn = DbProviderFactories.GetFactory("Mono.Data.Sqlite").CreateConnection()
            conn.ConnectionString = "Data Source=" & WorkFile
            conn.Open()
            Using cmd = conn.CreateCommand()
                cmd.CommandText = sql
                Dim table As New DataTable
                table.Load(cmd.ExecuteReader())
                Return table
            End Using
        End Using
    End Function

    Public Function Scalar(ByVal sql As String) As Object
        Dim table = Query(sql)
        Return If(table.Rows.Count = 0, Nothing, table.Rows(0)(0))
    End Function
End Module

''' <summary>
''' Answers the modal windows a job opens while the test's thread waits in their message loop:
''' a message box gets Answer and its text is kept; a form with a handler is handed to it once.
''' </summary>
Public Class Dialogs
    Implements IDisposable

    Public ReadOnly Messages As New List(Of String)
    Public Answer As DialogResult = DialogResult.Yes
    Private ReadOnly Handlers As New Dictionary(Of String, Action(Of Form))
    Private ReadOnly Handled As New HashSet(Of Form)
    Private Failure As Exception
    Private WithEvents Tick As New Timer With {.Interval = 50, .Enabled = True}

    Public Sub [On](ByVal formName As String, ByVal handler As Action(Of Form))
        Handlers(formName) = handler
    End Sub

    Private Sub Tick_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Tick.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Visible Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                If Handled.Add(f) Then
                    SyncLock Messages
                        Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                    End SyncLock
                    f.DialogResult = Answer
                End If
            ElseIf Handlers.ContainsKey(f.Name) AndAlso Handled.Add(f) Then
                ' Run outside this tick, so the timer still answers what the handler opens.
                Dim handler = Handlers(f.Name)
                f.BeginInvoke(Sub()
                                  Try
                                      handler(f)
                                  Catch ex As Exception
                                      ' Closed, so the test goes on and reports it.
                                      Failure = If(Failure, ex)
                                      f.Close()
                                  End Try
                              End Sub)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runs the message loop until the condition holds or ten seconds pass.
    ''' </summary>
    Public Shared Function WaitFor(ByVal condition As Func(Of Boolean)) As Boolean
        Dim until = Date.Now.AddSeconds(10)
        While Not condition() AndAlso Date.Now < until
            Application.DoEvents()
            ' As the program's own message loop does when idle.
            Application.RaiseIdle(EventArgs.Empty)
            Threading.Thread.Sleep(20)
        End While
        Return condition()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Tick.Dispose()
        If Failure IsNot Nothing Then Throw New Exception("A dialog's handler failed.", Failure)
    End Sub
End Class

''' <summary>
''' Starts ElreRo's main window as the program does, logging in as the seed user.
''' </summary>
Public Module App
    Public Function Main(Optional ByVal pack As String = "20Pack") As ElreRo.MDIMain
        Dim frm = ElreRo.My.MyProject.Forms.MDIMain
        frm.toolPack.Text = pack
        If Not frm.Visible Then
            Using answers As New Dialogs
                answers.On("frmLogIn", Sub(f)
                                           Dim logIn = DirectCast(f, ElreRo.frmLogIn)
                                           logIn.cboUserName.Text = "admin"
                                           logIn.txtPwd.Text = "admin"
                                           logIn.OK.PerformClick()
                                       End Sub)
                frm.Show()
            End Using
        End If
        Assert.True(Dialogs.WaitFor(Function() frm.Enabled))
        Return frm
    End Function

    ''' <summary>
    ''' Raises a control's Click, as a mouse click on it does.
    ''' </summary>
    Public Sub Click(ByVal control As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' A control of the form by name, or a component such as a timer.
    ''' </summary>
    Public Function Part(ByVal frm As Object, ByVal name As String) As Object
        Return frm.GetType().GetProperty(name, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.IgnoreCase).GetValue(frm)
    End Function
End Module

''' <summary>
''' The desktop's opener as the tests see it: the recording xdg-open beside them, first on PATH.
''' </summary>
Public Module Opener
    Private ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c)
    Private ReadOnly Record As String = Path.Combine(Folder, "opened.txt")

    Public Sub Reset()
        File.Delete(Record)
        Dim search = Environment.GetEnvironmentVariable("PATH")
        If Not search.StartsWith(Folder & ":") Then Environment.SetEnvironmentVariable("PATH", Folder & ":" & search)
    End Sub

    ''' <summary>
    ''' What the opener was handed since the reset, one line each time.
    ''' </summary>
    Public Function Handed() As String()
        Dialogs.WaitFor(Function() File.Exists(Record))
        Return If(File.Exists(Record), File.ReadAllLines(Record), {})
    End Function
End Module

''' <summary>
''' Stands for a client PC's agent on this machine: answers one command line with ###OK###.
''' </summary>
Public Class Agent
    Implements IDisposable

    Private ReadOnly Listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 63000)
    Public ReadOnly Got As Task(Of String)

    Public Sub New()
        Listener.Start()
        Got = Task.Run(Function()
                           Using client = Listener.AcceptTcpClient(), stream = client.GetStream()
                               Dim line = New StreamReader(stream).ReadLine()
                               Dim writer As New StreamWriter(stream)
                               writer.WriteLine("###OK###")
                               writer.Flush()
                               Return line
                           End Using
                       End Function)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Listener.Stop()
    End Sub
End Class

''' <summary>
''' Runs the client PC agent stand-in on this machine and keeps the command lines it prints.
''' </summary>
Public Class AgentProgram
    Implements IDisposable

    Private ReadOnly Agent As Process
    Public ReadOnly Lines As New List(Of String)
    ''' <summary>
    ''' The PC's share folder, named as the console names it from the PC's address.
    ''' </summary>
    Public Shared ReadOnly Share As String = "/" & Net.Dns.GetHostEntry("127.0.0.1").HostName & "/ElreRo"

    Public Sub New()
        Agent = Process.Start(New ProcessStartInfo("mono", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Agent.exe")) With {
            .UseShellExecute = False, .RedirectStandardOutput = True})
        AddHandler Agent.OutputDataReceived, Sub(s, e)
                                                 SyncLock Lines
                                                     If e.Data IsNot Nothing Then Lines.Add(e.Data)
                                                 End SyncLock
                                             End Sub
        Agent.BeginOutputReadLine()
        Assert.True(Dialogs.WaitFor(Function() Got("Listening on")), "the agent did not start")
    End Sub

    Public Function Got(ByVal line As String) As Boolean
        SyncLock Lines
            Return Lines.Any(Function(l) l.StartsWith(line))
        End SyncLock
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Agent.Kill()
        Agent.WaitForExit()
    End Sub
End Class
