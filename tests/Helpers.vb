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
            Threading.Thread.Sleep(20)
        End While
        Return condition()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Tick.Dispose()
    End Sub
End Class
