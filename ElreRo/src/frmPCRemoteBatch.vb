' Lets the user choose target machines and send each one a single-line text command over TCP that
' locks, unlocks, restarts or shuts it down. Candidates are read from the IPAdd table into
' lstIPFrom when the form loads, and the chosen ones are moved into lstIPTo by buttons or double
' clicks. The execute button starts a background thread running SendMessage, which gets a snapshot
' of lstIPTo through GetTargetList on the UI thread. SendMessage then connects to each address in
' turn and waits for one reply line. Every loader reuses the shared DBConn, DBCommand and DBRead
' set up by OpenDBConn.
Imports System.Threading
Imports System.Data.OleDb
Imports System.IO
Imports System.Net.Sockets

Public Class frmPCRemoteBatch

    ''' <summary>
    ''' Holds only the latest send thread; each Execute click replaces it, so an earlier send may
    ''' still be running.
    ''' </summary>
    Dim trSendMessage As Thread

    ''' <summary>
    ''' Lets GetTargetList call itself again on the thread that owns lstIPTo.
    ''' </summary>
    Private Delegate Function TargetListGetter() As Object()

    Public Sub SendMessage()


        'TCP socket
        Dim stm As NetworkStream
        Dim port As Integer = 63000

        Dim responseData As String
        Dim responseSR As StreamReader
        Dim requestSW As StreamWriter

        Dim tcpClntSocket As TcpClient
        Dim i As Integer

        Dim ip As String
        ' The targets are copied once, so moving items between lists during a send does not change
        ' this loop.
        Dim targets() As Object = GetTargetList()

        For i = 0 To targets.Length - 1
            ' Appending "" turns a Nothing item into an empty string instead of a null host name.
            ip = targets(i) & ""
            ' Resetting both objects means Finally closes only what this iteration opened.
            stm = Nothing
            tcpClntSocket = Nothing
            Try
                tcpClntSocket = New TcpClient(ip, port)
                stm = tcpClntSocket.GetStream
                requestSW = New StreamWriter(stm)
                ' Each checked option writes its own command line.
                If radLock.Checked = True Then
                    requestSW.WriteLine("###BLOCKSCREEN###")
                End If

                If radUnlock.Checked = True Then
                    requestSW.WriteLine("###STARTPC###")
                End If

                If radRestart.Checked = True Then
                    requestSW.WriteLine("###REBOOT###")
                End If

                If radShutdown.Checked = True Then
                    requestSW.WriteLine("###SHUTDOWN###")
                End If


                ' The command is flushed so it leaves the writer's buffer before the blocking read
                ' below.
                requestSW.Flush()

                'Wait for reply
                responseSR = New StreamReader(stm)
                ' This blocks until the client sends a line. If the client closes first, ReadLine
                ' returns Nothing and no confirmation is shown.
                responseData = responseSR.ReadLine()

                ' Only an exact "###OK###" shows a message; any other reply is passed over
                ' silently.
                If responseData = "###OK###" Then
                    'Complete
                    MsgBox("Operation has been executed on client PC!", MsgBoxStyle.Information, "Executed")
                End If

                responseSR.Close()
                requestSW.Close()
                stm.Close()

            Catch ex As Exception
                ' A failure on one host shows its message, and the loop moves on to the next
                ' address.
                MsgBox(ex.Message)
            Finally
                If stm IsNot Nothing Then stm.Close()
                If tcpClntSocket IsNot Nothing Then tcpClntSocket.Close()
            End Try
        Next


    End Sub

    ''' <summary>
    ''' Off the UI thread, this re-invokes itself through the delegate and returns that result; on
    ''' the UI thread it copies the items.
    ''' </summary>
    Private Function GetTargetList() As Object()
        If lstIPTo.InvokeRequired Then
            Return CType(lstIPTo.Invoke(New TargetListGetter(AddressOf GetTargetList)), Object())
        End If
        ' The bound is the last index: with 3 items the array is items(2), indices 0 to 2, and
        ' with 0 items it is empty, so SendMessage sends nothing.
        Dim items(lstIPTo.Items.Count - 1) As Object
        lstIPTo.Items.CopyTo(items, 0)
        Return items
    End Function

    Public Sub LoadList()
        OpenDBConn()

        DBCommand = New OleDbCommand("SELECT * from IPAdd", DBConn)

        DBRead = DBCommand.ExecuteReader()

        lstIPFrom.Items.Clear()

        While DBRead.Read
            ' Item(2) is the third column returned by SELECT *, and that value becomes the host
            ' string.
            lstIPFrom.Items.Add(DBRead.Item(2))

        End While
    End Sub


    Private Sub LoadListHome()
        OpenDBConn()

        ' PCNo is compared as text: 'PC04' is included, while 'PC06' and 'PC10' are not, since '1'
        ' sorts after '0'.
        DBCommand = New OleDbCommand("SELECT * from IPAdd Where PCNo <= 'PC05'", DBConn)

        DBRead = DBCommand.ExecuteReader()

        lstIPFrom.Items.Clear()

        While DBRead.Read
            lstIPFrom.Items.Add(DBRead.Item(2))

        End While
    End Sub

    ''' <summary>
    ''' Same query as LoadListHome, but it clears and fills lstIPTo.
    ''' </summary>
    Private Sub LoadListHomeTo()
        OpenDBConn()

        DBCommand = New OleDbCommand("SELECT * from IPAdd Where PCNo <= 'PC05'", DBConn)

        DBRead = DBCommand.ExecuteReader()

        lstIPTo.Items.Clear()

        While DBRead.Read
            lstIPTo.Items.Add(DBRead.Item(2))

        End While
    End Sub


    Private Sub LoadList10()
        OpenDBConn()

        ' As text, 'PC09' and 'PC10' pass this bound but 'PC12' does not.
        DBCommand = New OleDbCommand("SELECT * from IPAdd Where PCNo <= 'PC11'", DBConn)

        DBRead = DBCommand.ExecuteReader()

        lstIPFrom.Items.Clear()

        While DBRead.Read
            lstIPFrom.Items.Add(DBRead.Item(2))

        End While
    End Sub

    Private Sub LoadList10To()
        OpenDBConn()

        DBCommand = New OleDbCommand("SELECT * from IPAdd Where PCNo <= 'PC11'", DBConn)

        DBRead = DBCommand.ExecuteReader()

        lstIPTo.Items.Clear()

        While DBRead.Read
            lstIPTo.Items.Add(DBRead.Item(2))

        End While
    End Sub


    Private Sub LoadList20()
        OpenDBConn()

        DBCommand = New OleDbCommand("SELECT * from IPAdd", DBConn)

        DBRead = DBCommand.ExecuteReader()

        lstIPFrom.Items.Clear()

        While DBRead.Read
            lstIPFrom.Items.Add(DBRead.Item(2))

        End While
    End Sub


    Private Sub LoadList20To()
        OpenDBConn()

        DBCommand = New OleDbCommand("SELECT * from IPAdd", DBConn)

        DBRead = DBCommand.ExecuteReader()

        lstIPTo.Items.Clear()

        While DBRead.Read
            lstIPTo.Items.Add(DBRead.Item(2))

        End While
    End Sub


    Public Sub LoadListAll()
        OpenDBConn()

        DBCommand = New OleDbCommand("SELECT * from IPAdd", DBConn)

        DBRead = DBCommand.ExecuteReader()

        lstIPTo.Items.Clear()

        While DBRead.Read
            lstIPTo.Items.Add(DBRead.Item(2))

        End While
    End Sub

    ''' <summary>
    ''' "MC" shares the 'PC11' loader with "10Pack"; any other text leaves lstIPFrom empty.
    ''' </summary>
    Private Sub frmPCRemoteBatch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If MDIMain.toolPack.Text = "10Pack" Then
            LoadList10()
        ElseIf MDIMain.toolPack.Text = "20Pack" Then
            LoadList20()
        ElseIf MDIMain.toolPack.Text = "Home" Then
            LoadListHome()
        ElseIf MDIMain.toolPack.Text = "MC" Then
            LoadList10()
        End If

    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        'OK transfer to To list

        If lstIPFrom.SelectedIndex = -1 Then
            MsgBox("No items selected.")
        Else
            ' The item is added before it is removed because after Remove, SelectedItem no longer
            ' refers to it.
            lstIPTo.Items.Add(lstIPFrom.SelectedItem)
            lstIPFrom.Items.Remove(lstIPFrom.SelectedItem)
        End If


    End Sub

    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        If lstIPTo.SelectedIndex = -1 Then
            MsgBox("No items selected.")
        Else
            lstIPFrom.Items.Add(lstIPTo.SelectedItem)
            lstIPTo.Items.Remove(lstIPTo.SelectedItem)
        End If
    End Sub

    ''' <summary>
    ''' The To loaders clear lstIPTo first, so refilling it from the database does not duplicate
    ''' entries.
    ''' </summary>
    Private Sub btnAddAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddAll.Click
        lstIPFrom.Items.Clear()


        If MDIMain.toolPack.Text = "10Pack" Then
            LoadList10To()
        ElseIf MDIMain.toolPack.Text = "20Pack" Then
            LoadList20To()
        ElseIf MDIMain.toolPack.Text = "Home" Then
            LoadListHomeTo()
        ElseIf MDIMain.toolPack.Text = "MC" Then
            LoadList10To()
        End If

    End Sub

    Private Sub btnDelAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelAll.Click
        ' This is the reverse of Add All: the From list is refilled from the database for the same
        ' pack text.
        lstIPTo.Items.Clear()

        If MDIMain.toolPack.Text = "10Pack" Then
            LoadList10()
        ElseIf MDIMain.toolPack.Text = "20Pack" Then
            LoadList20()
        ElseIf MDIMain.toolPack.Text = "Home" Then
            LoadListHome()
        ElseIf MDIMain.toolPack.Text = "MC" Then
            LoadList10()
        End If
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExecute.Click
        ' The thread keeps blocking connects and reads off the UI thread; IsBackground lets the
        ' application exit without waiting for it.
        trSendMessage = New Thread(AddressOf SendMessage)
        trSendMessage.IsBackground = True
        trSendMessage.Start()
    End Sub

    Private Sub lstIPFrom_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstIPFrom.DoubleClick
        Try
            ' With nothing selected, SelectedItem is Nothing, so Add throws and the empty Catch
            ' ignores the double click.
            lstIPTo.Items.Add(lstIPFrom.SelectedItem)
            lstIPFrom.Items.Remove(lstIPFrom.SelectedItem)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub lstIPFrom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstIPFrom.SelectedIndexChanged

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Disposing the form closes it.
        Me.Dispose()
    End Sub

    Private Sub lstIPTo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstIPTo.DoubleClick
        Try
            ' This mirrors the From list's double click: a Nothing selection throws and is
            ' ignored.
            lstIPFrom.Items.Add(lstIPTo.SelectedItem)
            lstIPTo.Items.Remove(lstIPTo.SelectedItem)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub lstIPTo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstIPTo.SelectedIndexChanged

    End Sub
End Class
