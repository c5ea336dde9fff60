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
                f.BeginInvoke(Sub() handler(f))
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
    ''' A control of the form by name, or a component such as a timer.
    ''' </summary>
    Public Function Part(ByVal frm As Object, ByVal name As String) As Object
        Return frm.GetType().GetProperty(name, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.IgnoreCase).GetValue(frm)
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
