Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports System.IO
Imports System.Data.OleDb

Public Class frmPCMonitor
    ''' <summary>
    ''' The first address the host name resolves to; with several adapters, whichever the resolver
    ''' lists first. It is only displayed.
    ''' </summary>
    Dim localIPAddress As IPAddress = System.Net.Dns.Resolve(System.Net.Dns.GetHostName()).AddressList(0)
    Dim trSendMessage As Thread
    Public Sub SendMessage()
        Dim sClientIP As String
        sClientIP = txtClientIP.Text
        Dim sMsg As String

        ' SendMessageUnblock and StartClientPC use the same port; change all three together.
        Dim iPort As Integer = 63000
     
        Dim client As System.Net.Sockets.TcpClient = Nothing
        Try
            ' Mesti puny object TcpClient
            client = New System.Net.Sockets.TcpClient(sClientIP, iPort)
            Dim netStream As NetworkStream = client.GetStream()
            Dim sw As StreamWriter = New StreamWriter(netStream)
            ' Hantar mesej

            If rbShutdown.Checked = True Then
                sw.WriteLine("###SHUTDOWN###")
            End If

            If rbReboot.Checked = True Then
                sw.WriteLine("###REBOOT###")
            End If

            If rbLogOff.Checked = True Then
                sw.WriteLine("###LOGOFF###")
            End If

            If rbWarning.Checked = True Then
                sw.WriteLine("###WARNING1###")
            End If

            If rbWarnLast.Checked = True Then
                sw.WriteLine("###WARNING2###")
            End If

            If rbBlock.Checked = True Then
                sw.WriteLine("###BLOCKSCREEN###")
            End If

            If rbStart.Checked = True Then
                sw.WriteLine("###STARTPC###")
            End If

            ' The command is flushed before the dialog opens, so the client has made the capture
            ' or the list by the time the dialog reads it.
            If rbScrCap.Checked = True Then
                sw.WriteLine("###SCREENCAPTURE###")
                sw.Flush()
                frmScrCap.Text = txtClientIP.Text
                frmScrCap.ShowDialog()
            End If

            If rbProcess.Checked = True Then
                sw.WriteLine("###PROCESSRUN###")
                sw.Flush()
                frmViewProgram.Text = txtClientIP.Text
                frmViewProgram.ShowDialog()
            End If

            If radTest.Checked = True Then
                sw.WriteLine("###TEST###")
            End If

            sw.Flush()

            Dim sr As StreamReader = New StreamReader(netStream)

            ' Blocks until the client sends a line or closes the connection; any reply other than
            ' ###OK###, including end of stream, shows nothing.
            sMsg = sr.ReadLine()

            If sMsg = "###OK###" Then
                MsgBox("Operation has been executed on client PC!", vbInformation, "Executed")
            End If

            'Close semua
            sr.Close()
            sw.Close()
            netStream.Close()

        Catch ex As Exception
            ' Covers a refused or unresolvable connection as well as failures while writing or
            ' reading.
            MsgBox(ex.Message)

        Finally
            If client IsNot Nothing Then client.Close()
        End Try

    End Sub

    Public Sub SendMessageUnblock()
        Dim sClientIP As String
        ' Needs a selected row; with none, SelectedItems(0) throws and there is no Try here to
        ' catch it.
        sClientIP = lv.SelectedItems(0).SubItems(1).Text

        Dim iPort As Integer = 63000

        ' Mesti puny object TcpClient
        Dim client As New System.Net.Sockets.TcpClient(sClientIP, iPort)
        Dim netStream As NetworkStream = client.GetStream()
        Dim sw As StreamWriter = New StreamWriter(netStream)
        ' Hantar mesej

        sw.WriteLine("###STARTPC###")
        sw.Flush()
        ' Closing the writer also closes the network stream; no reply is read.
        sw.Close()
    End Sub
    Public Sub StartClientPC()
        Dim sClientIP As String
        sClientIP = lv.SelectedItems(0).SubItems(1).Text

        Dim iPort As Integer = 63000

        ' Mesti puny object TcpClient
        Dim client As New System.Net.Sockets.TcpClient(sClientIP, iPort)
        Dim netStream As NetworkStream = client.GetStream()
        Dim sw As StreamWriter = New StreamWriter(netStream)
        ' Hantar mesej

        sw.WriteLine("###STARTPC###")
        sw.Flush()
        sw.Close()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Dispose()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' Only an empty box is rejected; a typed address is used as it stands.
        If txtClientIP.Text = "" Then
            MsgBox("Select Client PC!", vbInformation)
            Exit Sub
        End If

        Try
            Me.Cursor = Cursors.WaitCursor
            ' The connect and the wait for the reply run on this thread, not the UI thread.
            trSendMessage = New Thread(AddressOf SendMessage)
            trSendMessage.IsBackground = True
            trSendMessage.Start()

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            MsgBox(Err.Number)
        End Try
    End Sub

    Private Sub frmPCMonitor2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblMYIP.Text = localIPAddress.ToString

        ' The pack name on the main form sets how many rows load; any other text loads none and
        ' leaves the list empty.
        If MDIMain.toolPack.Text = "10Pack" Then
            LoadList()
        ElseIf MDIMain.toolPack.Text = "20Pack" Then
            LoadList20()
        ElseIf MDIMain.toolPack.Text = "Home" Then
            LoadListHome()
        ElseIf MDIMain.toolPack.Text = "MC" Then
            LoadListMC()
        End If

    End Sub

    Public Sub LoadList()
        DBSet = New DataSet
        DBAdapter = New OleDbDataAdapter
        DBCommand = New OleDbCommand

        OpenDBConn()

        ' PCNo is compared as text, not as a number: 'PC09' <= 'PC11' is true, but 'PC9' <= 'PC11'
        ' is false because '9' sorts after '1'.
        DBAdapter.SelectCommand = New OleDbCommand("Select * from IPAdd Where PCNo <= 'PC11'", DBConn)
        DBAdapter.Fill(DBSet)

        lv.Items.Clear()

        If Not DBSet Is Nothing Then
            Dim drowListAdd As DataRow
            For Each drowListAdd In DBSet.Tables(0).Rows

                oItem = New ListViewItem()
                oItem.Text = drowListAdd("PCNo")
                osItem = New ListViewItem.ListViewSubItem()

                ' Appending "" turns a DBNull IP into an empty string; PCNo has no such guard.
                osItem.Text = drowListAdd("IPAdd") & ""

                oItem.SubItems.Add(osItem)
                lv.Items.Add(oItem)

            Next
            drowListAdd = Nothing
        End If

        DBSet.Dispose()
        DBAdapter.Dispose()

        CloseDBConn()
    End Sub

    Public Sub LoadList20()
        DBSet = New DataSet
        DBAdapter = New OleDbDataAdapter
        DBCommand = New OleDbCommand

        OpenDBConn()

        ' No filter: every row in IPAdd is listed.
        DBAdapter.SelectCommand = New OleDbCommand("Select * from IPAdd", DBConn)
        DBAdapter.Fill(DBSet)

        lv.Items.Clear()

        If Not DBSet Is Nothing Then
            Dim drowListAdd As DataRow
            For Each drowListAdd In DBSet.Tables(0).Rows

                oItem = New ListViewItem()
                oItem.Text = drowListAdd("PCNo")
                osItem = New ListViewItem.ListViewSubItem()

                osItem.Text = drowListAdd("IPAdd") & ""

                oItem.SubItems.Add(osItem)
                lv.Items.Add(oItem)

            Next
            drowListAdd = Nothing
        End If

        DBSet.Dispose()
        DBAdapter.Dispose()

        CloseDBConn()
    End Sub


    Public Sub LoadListHome()
        DBSet = New DataSet
        DBAdapter = New OleDbDataAdapter
        DBCommand = New OleDbCommand

        OpenDBConn()

        ' Same text comparison as LoadList, with PC05 as the upper bound.
        DBAdapter.SelectCommand = New OleDbCommand("Select * from IPAdd Where PCNo <= 'PC05'", DBConn)
        DBAdapter.Fill(DBSet)

        lv.Items.Clear()

        If Not DBSet Is Nothing Then
            Dim drowListAdd As DataRow
            For Each drowListAdd In DBSet.Tables(0).Rows

                oItem = New ListViewItem()
                oItem.Text = drowListAdd("PCNo")
                osItem = New ListViewItem.ListViewSubItem()

                osItem.Text = drowListAdd("IPAdd") & ""

                oItem.SubItems.Add(osItem)
                lv.Items.Add(oItem)

            Next
            drowListAdd = Nothing
        End If

        DBSet.Dispose()
        DBAdapter.Dispose()

        CloseDBConn()
    End Sub

    Public Sub LoadListMC()
        DBSet = New DataSet
        DBAdapter = New OleDbDataAdapter
        DBCommand = New OleDbCommand

        OpenDBConn()

        ' Same text comparison as LoadList, with PC10 as the upper bound.
        DBAdapter.SelectCommand = New OleDbCommand("Select * from IPAdd Where PCNo <= 'PC10'", DBConn)
        DBAdapter.Fill(DBSet)

        lv.Items.Clear()

        If Not DBSet Is Nothing Then
            Dim drowListAdd As DataRow
            For Each drowListAdd In DBSet.Tables(0).Rows

                oItem = New ListViewItem()
                oItem.Text = drowListAdd("PCNo")
                osItem = New ListViewItem.ListViewSubItem()

                osItem.Text = drowListAdd("IPAdd") & ""

                oItem.SubItems.Add(osItem)
                lv.Items.Add(oItem)

            Next
            drowListAdd = Nothing
        End If

        DBSet.Dispose()
        DBAdapter.Dispose()

        CloseDBConn()
    End Sub

    Private Sub btnMgrIP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMgrIP.Click
        frmIPAdd.ShowDialog()
    End Sub

    Private Sub lv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv.Click
        ' Column 0 is PC No and column 1 the IP; SendMessage reads the IP from txtClientIP.
        txtPCNo.Text = lv.SelectedItems(0).SubItems(0).Text
        txtClientIP.Text = lv.SelectedItems(0).SubItems(1).Text
    End Sub

    Private Sub lv_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lv.SelectedIndexChanged

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBatch.Click
        frmPCRemoteBatch.ShowDialog()
    End Sub
End Class
