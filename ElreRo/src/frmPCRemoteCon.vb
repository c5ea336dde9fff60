Imports System
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Public Class frmPCRemoteCon
    Public FirstGradientColor As Color = Color.Black
    Public SecondGradientColor As Color = Color.Maroon
    Dim trSendMessage As Thread
    Dim ipAddress As IPAddress = Dns.Resolve(Dns.GetHostName).AddressList(0)
    Public Sub SendMessage()
        Dim strHostName As String = lblHostName.Text
        Dim iPortNo As Integer = 63000
        Dim tcpClient As Net.Sockets.TcpClient
        Dim networkStream As Net.Sockets.NetworkStream
        Dim sendStreamWriter As System.IO.StreamWriter
        Dim Recieve As String
        Dim objReader As IO.StreamReader
        Try
            tcpClient = New Net.Sockets.TcpClient(strHostName, iPortNo)
            networkStream = tcpClient.GetStream()
            sendStreamWriter = New System.IO.StreamWriter(networkStream)
            If rbShutdown.Checked = True Then
                sendStreamWriter.WriteLine("###SHUTDOWN###")
            End If
            If rbReboot.Checked = True Then
                sendStreamWriter.WriteLine("###REBOOT###")
            End If
            If rbLogOff.Checked = True Then
                sendStreamWriter.WriteLine("###LOGOFF###")
            End If
            If rbWarning.Checked = True Then
                sendStreamWriter.WriteLine("###WARNING1###")
            End If
            If rbWarnLast.Checked = True Then
                sendStreamWriter.WriteLine("###WARNING2###")
            End If
            If rbBlock.Checked = True Then
                sendStreamWriter.WriteLine("###BLOCKSCREEN###")
            End If
            If rbStart.Checked = True Then
                sendStreamWriter.WriteLine("###STARTPC###")
            End If
            If rbScrCap.Checked = True Then
                sendStreamWriter.WriteLine("###SCREENCAPTURE###")
                sendStreamWriter.Flush()
                frmScrCap.Text = lblHostName.Text
                frmScrCap.ShowDialog()
            End If
            If rbProcess.Checked = True Then
                sendStreamWriter.WriteLine("###PROCESSRUN###")
            End If
            If radTest.Checked = True Then
                sendStreamWriter.WriteLine("###TEST###")
            End If
            sendStreamWriter.Flush()
            objReader = New System.IO.StreamReader(networkStream)
            Recieve = objReader.ReadLine
            If rbScrCap.Checked = True Then
            ElseIf rbProcess.Checked = True Then
                frmRunProg.Text = lblHostName.Text
                frmRunProg.ShowDialog()
            End If
            If Recieve = "###OK###" Then
                MsgBox("Operation has been executed on client PC!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Executed")
            End If
            objReader.Close()
            sendStreamWriter.Close()
            networkStream.Close()
        Catch Exp As Exception
            MsgBox(Exp.Message)
        Finally
            If tcpClient IsNot Nothing Then tcpClient.Close()
        End Try
    End Sub
    Public Sub SendMessageUnblock()
        Dim strHostName As String = lblHostName.Text
        Dim iPortNo As Integer = 63000
        Dim tcpClient As New Net.Sockets.TcpClient(strHostName, iPortNo)
        Dim networkStream As Net.Sockets.NetworkStream = tcpClient.GetStream()
        Dim sendStreamWriter As New System.IO.StreamWriter(networkStream)
        sendStreamWriter.WriteLine("###STARTPC###")
        sendStreamWriter.Flush()

    End Sub

    Public Sub StartClientPC()
        Dim strHostName As String = lblHostName.Text
        Dim iPortNo As Integer = 63000
        Dim tcpClient As New Net.Sockets.TcpClient(strHostName, iPortNo)
        Dim networkStream As Net.Sockets.NetworkStream = tcpClient.GetStream()
        Dim sendStreamWriter As New System.IO.StreamWriter(networkStream)
        sendStreamWriter.WriteLine("###STARTPC###")
        sendStreamWriter.Flush()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If Trim(lblHostName.Text) = "" Then
            MsgBox("Select Client PC!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Try
            trSendMessage = New Thread(AddressOf SendMessage)
            trSendMessage.IsBackground = True
            trSendMessage.Start()
            Exit Sub
        Catch MyException As Exception
            MsgBox(Err.Number)
        End Try
    End Sub
    Private Sub LoadNet2()
        Me.Cursor = Cursors.WaitCursor
        Dim cpObj As String
        Dim cp As Utils
        Try
            With LBox
                .Items.Clear()
                cp = New Utils ' Calls the new Utils Code
                For Each cpObj In cp.NetworkComputers
                    .Items.Add(cpObj)
                Next
            End With
        Catch MyException As Exception
            MsgBox(CStr(Err.Number) & ":" & Err.Description)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub frmPCRemoteCon_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call LoadNet2()
    End Sub

    Private Sub LBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LBox.SelectedIndexChanged
        lblHostName.Text = LBox.SelectedItem.ToString
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Dispose()
    End Sub

    Private Sub PanelHead_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelHead.Paint
        Dim MyRect As New Rectangle(0, 0, PanelHead.Width, PanelHead.Height)
        Dim MyBrush As New System.Drawing.Drawing2D.LinearGradientBrush(MyRect, FirstGradientColor, SecondGradientColor, 1.0F, False)
        e.Graphics.FillRectangle(MyBrush, New Rectangle(1, 0, PanelHead.Width - 1, PanelHead.Height - 1))
        e.Dispose()
    End Sub
End Class
