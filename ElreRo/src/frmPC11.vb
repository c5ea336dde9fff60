Imports System.IO
Imports System.Net.Sockets
Imports System.Threading

Public Class frmPC11

    Private trSendMessage As Thread

    Private Sub frmPC11_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If booP11Active = True Then
            StatActive()
        ElseIf booP11Vacant = True Then
            StatVacant()
            btnSave.Text = "Close"
        End If
        BindIPNo()
    End Sub

    Private Sub StatActive()
        btnStart.Enabled = False
        btnEnd.Enabled = True
        lblStatus.Text = "Active"
        lblStatus.ForeColor = Color.Red
        lblStart.Enabled = False
        lblEnd.Enabled = True
    End Sub

    Private Sub StatVacant()
        btnStart.Enabled = True
        btnEnd.Enabled = False
        lblStatus.Text = "Vacant"
        lblStatus.ForeColor = Color.LawnGreen
        frmMainInternet20.lblP11.Text = "0.00"
        frmMainInternet20.tmP11.Enabled = False
        lblStart.Enabled = True
        lblEnd.Enabled = False
        tmStart.Start()
        tmStart.Enabled = True
    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        If txtPCNote.Text.Length > 200 Then
            MsgBox("Text too long. Cannot be more than 200.", MsgBoxStyle.Information)
            txtPCNote.Clear()
        Else
            createID()
            StatActive()
            txtDuration.Text = "0.00"
            txtCharge.Text = "0.00"
            txtPaid.Text = "0.00"
            InsertInfo()
            booP11Active = True
            booP11Vacant = False
            frmMainInternet20.pic11.BackColor = Color.Red
            frmMainInternet20.lblID11.Text = lblID.Text
            frmMainInternet20.tmP11.Start()
            frmMainInternet20.tmP11.Enabled = True
            mySec11 = 0
            tmStart.Stop()
            tmStart.Enabled = False
            tmEnd.Start()
            tmEnd.Enabled = True
            OpenDBSetRate()
            btnSave.Text = "Save"
        End If
    End Sub

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        Dim Ans As Integer = MsgBox("Sure to end session?", MsgBoxStyle.YesNo)

        If Ans = vbYes Then
            StopUsage()
        Else
            Exit Sub
        End If
    End Sub

    Private Sub StopUsage()
        StatVacant()
        booP11Vacant = True
        booP11Active = False
        tmEnd.Stop()
        tmEnd.Enabled = False
        UpdateInfo()
        UpdateEndInfo()
        frmMainInternet20.pic11.BackColor = Color.LawnGreen
        frmMainInternet20.lblID11.Text = ""
    End Sub

    Private Sub InsertInfo()
        DBCommand = New OleDb.OleDbCommand
        DBCommand.CommandText = "Insert Into Internet (IntID,PCNo,ToDate,StartTime, EndTime, Duration,Charge,PCNote,Paid,Status,AlarmSet, AlarmTime,UserID) Values ('" & lblID.Text & "' , '" & Me.Text & "', '" & MainDate & "', '" & lblStart.Text & "', '', '" & txtDuration.Text & "', '" & txtCharge.Text & "', '" & Replace(txtPCNote.Text, "'", "''") & "', '" & txtPaid.Text & "', '" & lblStatus.Text & "', '" & chkAlarm.CheckState & "', '" & dtpAlarm.Text & "','" & MDIMain.User.Text & "')"
        OpenDBConn()
        DBCommand.Connection = DBConn
        Try
            DBCommand.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Error No:" & Err.Number & vbCrLf & Err.Description, MsgBoxStyle.Critical)
        End Try
        DBCommand.Dispose()
        CloseDBConn()
    End Sub

    Private Sub UpdateInfo()
        ReplaceString()
        OpenDBConn()
        DBCommand.CommandText = "Update Internet Set Paid = '" & Replace(txtPaid.Text, "'", "''") & "', PCNote = '" & strPCNote & "', AlarmSet = '" & chkAlarm.CheckState & "', AlarmTime = '" & dtpAlarm.Text & "'Where IntID = '" & lblID.Text & "'"
        DBCommand.Connection = DBConn
        DBCommand.ExecuteNonQuery()
        CloseDBConn()
    End Sub

    Private Sub UpdateEndInfo()
        OpenDBConn()
        DBCommand.CommandText = "Update Internet Set EndTime = '" & lblEnd.Text & "', Duration = '" & txtDuration.Text & "', Charge = '" & txtCharge.Text & "', Status = '" & lblStatus.Text & "'Where IntID = '" & lblID.Text & "'"
        DBCommand.Connection = DBConn
        DBCommand.ExecuteNonQuery()
        CloseDBConn()
    End Sub

    Public Sub BindIPNo()
        DBSet = New DataSet
        DBAdapter = New OleDb.OleDbDataAdapter
        OpenDBConn()
        DBAdapter.SelectCommand = New OleDb.OleDbCommand("Select IPAdd from IPAdd where PCNo ='" & Me.Text & "'", DBConn)
        DBAdapter.Fill(DBSet)
        If DBSet.Tables(0).Rows.Count > 0 Then
            DBRow = DBSet.Tables(0).Rows(0)
            lblIPNo.Text = DBRow("IPAdd") & ""
        End If
        DBRow = Nothing
        DBAdapter.Dispose()
        DBSet.Dispose()
        DBConn.Close()
    End Sub

    Private Sub tmStart_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmStart.Tick
        lblStart.Text = TimeOfDay
    End Sub

    Private Sub tmEnd_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmEnd.Tick
        lblEnd.Text = TimeOfDay
        mySec11 = mySec11 + 1
        txtDuration.Text = FormatNumber(mySec11 / 60, -1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        txtCharge.Text = FormatCurrency(CDbl(txtDuration.Text) * xRate / 60, -1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        If chkAlarm.Checked = True Then CheckAlarm()
    End Sub

    Private Sub btnAction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAction.Click
        frmPCMonitor.txtPCNo.Text = Me.Text
        frmPCMonitor.txtClientIP.Text = lblIPNo.Text
        frmPCMonitor.ShowDialog()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If txtPCNote.Text.Length > 200 Then
            MsgBox("Text too long. Cannot be more than 200.", MsgBoxStyle.Information)
            txtPCNote.Clear()
        Else
            If lblID.Text <> "" Then
                UpdateInfo()
            End If
            If booP11Vacant = True Then
                txtDuration.Text = "0.00"
                txtCharge.Text = "0.00"
                txtPaid.Text = "0.00"
                txtPCNote.Clear()
            End If
            Me.Close()
        End If
    End Sub

    Private Sub txtPaid_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPaid.LostFocus
        Try
            txtPaid.Text = FormatCurrency(txtPaid.Text, -1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        Catch ex As Exception
            MsgBox("Enter number only")
            txtPaid.Text = "0"
            txtPaid.Focus()
        End Try
    End Sub

    Private Sub ReplaceString()
        strPCNote = txtPCNote.Text
        strPCNote = Replace(strPCNote, "'", "''")
    End Sub

    Public Sub blockScreen()
        Dim ipaddress As String = lblIPNo.Text
        Dim port As Integer = 63000

        Dim TcpSvr As TcpClient = Nothing
        Try
            TcpSvr = New TcpClient(ipaddress, port)
            Dim nwStream As NetworkStream = TcpSvr.GetStream
            Dim swSender As New StreamWriter(nwStream)
            swSender.WriteLine("###WARNING2###")
            swSender.Flush()

            Dim srReceiver As New StreamReader(nwStream)
            Dim confirm As String = srReceiver.ReadLine
            If confirm = "###OK###" Then
                MsgBox("Operation has been executed on client PC!", MsgBoxStyle.Information, "Executed")
            End If

            srReceiver.Close()
            swSender.Close()
            nwStream.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If TcpSvr IsNot Nothing Then TcpSvr.Close()
        End Try
    End Sub

    Private Sub CheckAlarm()
        DBSet = New DataSet
        DBAdapter = New OleDb.OleDbDataAdapter
        OpenDBConn()
        DBAdapter.SelectCommand = New OleDb.OleDbCommand("Select * from Internet Where IntID ='" & lblID.Text & "' AND AlarmSet = True", DBConn)
        DBAdapter.Fill(DBSet)
        DBAdapter.Dispose()
        DBConn.Close()
        Dim i As Integer
        If DBSet.Tables(0).Rows.Count > 0 Then
            If AlarmReached(DBSet.Tables(0).Rows(i)(14), lblStart.Text) Then
                Try
                    StopUsage()
                    tmEnd.Enabled = False
                    trSendMessage = New Thread(AddressOf blockScreen)
                    trSendMessage.IsBackground = True
                    trSendMessage.Start()
                Catch ex As Exception
                    MsgBox(Err.Number)
                End Try
            End If
        End If
        DBSet.Dispose()
    End Sub

    Private Sub chkAlarm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAlarm.CheckedChanged
        UpdateInfo()
    End Sub

    Private Sub createID()
        lblID.Text = (Date.Now.ToString & Me.Text).GetHashCode.ToString("x")
    End Sub

    Private Sub txtPaid_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles txtPaid.MaskInputRejected

    End Sub
End Class
