' Runs the session window for one rental PC. Starting a session inserts a row in the Internet
' table, and a timer adds up duration and charge on each tick. Ending the session writes the end
' time, duration, charge and status back to that row, matched by IntID. The active and vacant
' flags, the tick counter mySec9 and the rate xRate are not declared in the class. Each state
' change is mirrored onto whichever main form toolPack names. When the alarm is reached, the
' session stops and a background thread sends a warning line to the PC's IP.
Imports System.Data.OleDb
Imports System.IO
Imports System.Net.Sockets
Imports System.Threading

Public Class frmPC09

    ''' <summary>
    ''' Runs blockScreen so that waiting for the client's reply does not hold the UI thread. A new
    ''' thread is created each time the alarm fires.
    ''' </summary>
    Private trSendMessage As Thread


    ''' <summary>
    ''' Restores the buttons and labels from the shared flags each time the form opens. If neither
    ''' flag is set, the designer state is left as it is.
    ''' </summary>
    Private Sub frmPC09_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If booP9Active = True Then
            Call StatActive()
        Else
            If booP9Vacant = True Then
                Call StatVacant()
                btnSave.Text = "Close"
            End If
        End If
        Call BindIPNo()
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

        ' toolPack picks which main form shows this PC. Any value other than the three listed
        ' leaves every main form untouched.
        If My.Forms.MDIMain.toolPack.Text = "10Pack" Then
            My.Forms.frmMainInternet.lblP9.Text = "0.00"
            My.Forms.frmMainInternet.tmP9.Enabled = False
        ElseIf My.Forms.MDIMain.toolPack.Text = "20Pack" Then
            My.Forms.frmMainInternet20.lblP9.Text = "0.00"
            My.Forms.frmMainInternet20.tmP9.Enabled = False
        ElseIf My.Forms.MDIMain.toolPack.Text = "MC" Then
            My.Forms.frmMainInternetMC.lblP9.Text = "0.00"
            My.Forms.frmMainInternetMC.tmP9.Enabled = False
        End If

        lblStart.Enabled = True
        lblEnd.Enabled = False

        ' While the PC is vacant, lblStart follows the clock. The next Start click therefore
        ' freezes the time of the last tick as the session start.
        tmStart.Start()
        tmStart.Enabled = True

    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        ' Rejects notes longer than 200 characters. The box is cleared and no session is started.
        If txtPCNote.Text.Length() > 200 Then
            MsgBox("Text too long. Cannot be more than 200.", MsgBoxStyle.Information)
            txtPCNote.Clear()
        Else
            ' The order matters: the ID and the "Active" status must be on the labels before
            ' InsertInfo reads them into the new row.
            Call createID()
            Call StatActive()
            txtDuration.Text = "0.00"
            txtCharge.Text = "0.00"
            txtPaid.Text = "0.00"
            Call InsertInfo()

            booP9Active = True
            booP9Vacant = False

            If My.Forms.MDIMain.toolPack.Text = "10Pack" Then
                My.Forms.frmMainInternet.pic09.BackColor = Color.Red
                My.Forms.frmMainInternet.lblID9.Text = lblID.Text
                My.Forms.frmMainInternet.tmP9.Start()
                My.Forms.frmMainInternet.tmP9.Enabled = True
            ElseIf My.Forms.MDIMain.toolPack.Text = "20Pack" Then
                My.Forms.frmMainInternet20.pic09.BackColor = Color.Red
                My.Forms.frmMainInternet20.lblID9.Text = lblID.Text
                My.Forms.frmMainInternet20.tmP9.Start()
                My.Forms.frmMainInternet20.tmP9.Enabled = True
            ElseIf My.Forms.MDIMain.toolPack.Text = "MC" Then
                My.Forms.frmMainInternetMC.pic09.BackColor = Color.Red
                My.Forms.frmMainInternetMC.lblID9.Text = lblID.Text
                My.Forms.frmMainInternetMC.tmP9.Start()
                My.Forms.frmMainInternetMC.tmP9.Enabled = True
            End If

            ' Resets the tick counter, so the duration and charge of a new session start from
            ' zero.
            mySec9 = 0
            tmStart.Stop()
            tmStart.Enabled = False
            tmEnd.Start()
            tmEnd.Enabled = True

            OpenDBSetRate()
            btnSave.Text = "Save"
        End If

    End Sub

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        Dim xResult As Integer
        xResult = MsgBox("Sure to end session?", MsgBoxStyle.YesNo)
        If xResult = vbYes Then
            StopUsage()
        Else
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' StatVacant runs before UpdateEndInfo, so the row's Status becomes "Vacant". Because tmEnd is
    ''' stopped, EndTime stays at the time of the last tick.
    ''' </summary>
    Private Sub StopUsage()
        Call StatVacant()
        booP9Vacant = True
        booP9Active = False
        tmEnd.Stop()
        tmEnd.Enabled = False
        Call UpdateInfo()
        Call UpdateEndInfo()

        If My.Forms.MDIMain.toolPack.Text = "10Pack" Then
            My.Forms.frmMainInternet.pic09.BackColor = Color.LawnGreen
            My.Forms.frmMainInternet.lblID9.Text = ""
        ElseIf My.Forms.MDIMain.toolPack.Text = "20Pack" Then
            My.Forms.frmMainInternet20.pic09.BackColor = Color.LawnGreen
            My.Forms.frmMainInternet20.lblID9.Text = ""
        ElseIf My.Forms.MDIMain.toolPack.Text = "MC" Then
            My.Forms.frmMainInternetMC.pic09.BackColor = Color.LawnGreen
            My.Forms.frmMainInternetMC.lblID9.Text = ""
        End If
    End Sub

    Private Sub InsertInfo()

        DBCommand = New OleDbCommand
        With DBCommand
            ' OleDb binds "?" placeholders by position, not by name. The 13 AddWithValue calls
            ' below must follow the column order listed here. EndTime starts as an empty string
            ' and is filled in by UpdateEndInfo.
            .CommandText = "Insert Into Internet (IntID,PCNo,ToDate,StartTime, EndTime, Duration,Charge,PCNote,Paid,Status,AlarmSet, AlarmTime,UserID) Values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
            .Parameters.AddWithValue("?", lblID.Text)
            .Parameters.AddWithValue("?", Me.Text)
            .Parameters.AddWithValue("?", MainDate & "")
            .Parameters.AddWithValue("?", lblStart.Text)
            .Parameters.AddWithValue("?", "")
            .Parameters.AddWithValue("?", txtDuration.Text)
            .Parameters.AddWithValue("?", txtCharge.Text)
            .Parameters.AddWithValue("?", txtPCNote.Text)
            .Parameters.AddWithValue("?", txtPaid.Text)
            .Parameters.AddWithValue("?", lblStatus.Text)
            .Parameters.AddWithValue("?", chkAlarm.CheckState & "")
            .Parameters.AddWithValue("?", dtpAlarm.Text)
            .Parameters.AddWithValue("?", My.Forms.MDIMain.User.Text)
        End With
        OpenDBConn()
        DBCommand.Connection = DBConn
        ' A failed insert is only reported to the user. The session still goes on, and later
        ' updates on this ID will find no row.
        Try
            DBCommand.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Error No:" & Err.Number & vbCrLf & Err.Description, MsgBoxStyle.Critical)
        End Try
        DBCommand.Dispose()
        CloseDBConn()

    End Sub

    ''' <summary>
    ''' Unlike InsertInfo, neither update catches errors, so a database failure here reaches the
    ''' caller.
    ''' </summary>
    Private Sub UpdateInfo()
        Call ReplaceString()
        OpenDBConn()
        DBCommand = New OleDbCommand
        With DBCommand
            ' Only the fields the user can edit are saved here. The timing fields are written by
            ' UpdateEndInfo.
            .CommandText = "Update Internet Set Paid = ?, PCNote = ?, AlarmSet = ?, AlarmTime = ? Where IntID = ?"
            .Parameters.AddWithValue("?", txtPaid.Text)
            .Parameters.AddWithValue("?", txtPCNote.Text)
            .Parameters.AddWithValue("?", chkAlarm.CheckState & "")
            .Parameters.AddWithValue("?", dtpAlarm.Text)
            .Parameters.AddWithValue("?", lblID.Text)
        End With
        DBCommand.Connection = DBConn
        DBCommand.ExecuteNonQuery()
        CloseDBConn()
    End Sub

    Private Sub UpdateEndInfo()
        OpenDBConn()
        DBCommand = New OleDbCommand
        With DBCommand
            .CommandText = "Update Internet Set EndTime = ?, Duration = ?, Charge = ?, Status = ? Where IntID = ?"
            .Parameters.AddWithValue("?", lblEnd.Text)
            .Parameters.AddWithValue("?", txtDuration.Text)
            .Parameters.AddWithValue("?", txtCharge.Text)
            .Parameters.AddWithValue("?", lblStatus.Text)
            .Parameters.AddWithValue("?", lblID.Text)
        End With
        DBCommand.Connection = DBConn
        DBCommand.ExecuteNonQuery()
        CloseDBConn()
    End Sub

    ''' <summary>
    ''' Looks up this PC's IP address by the form caption and takes the first row only. If there is
    ''' no match, lblIPNo keeps whatever text it already had. blockScreen and btnAction both rely on
    ''' it.
    ''' </summary>
    Public Sub BindIPNo()

        DBSet = New DataSet()
        DBAdapter = New OleDbDataAdapter()

        OpenDBConn()

        DBAdapter.SelectCommand = New OleDbCommand("Select IPAdd from IPAdd where PCNo = ?", DBConn)
        DBAdapter.SelectCommand.Parameters.AddWithValue("?", Me.Text)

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

    ''' <summary>
    ''' Each tick adds one to mySec9, and the duration shown is ticks divided by 60. For example, 90
    ''' ticks gives 1.5. The charge is worked out from the formatted duration text, not from mySec9,
    ''' so the display rounding carries into it. With xRate 30, 1.5 * 30 / 60 = 0.75.
    ''' </summary>
    Private Sub tmEnd_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmEnd.Tick
        lblEnd.Text = TimeOfDay
        mySec9 = mySec9 + 1

        txtDuration.Text = FormatNumber(mySec9 / 60, -1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        txtCharge.Text = FormatCurrency(CDbl(txtDuration.Text) * xRate / 60, -1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)

        ' The checkbox only gates the query. The actual alarm time comes from the stored row.
        If chkAlarm.Checked = True Then
            CheckAlarm()
        End If

    End Sub

#Region "btn action click & Save Click "
    ''' <summary>
    ''' Passes this PC's name and IP to the monitor form and shows it modally.
    ''' </summary>
    Private Sub btnAction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAction.Click
        My.Forms.frmPCMonitor.txtPCNo.Text = Me.Text
        My.Forms.frmPCMonitor.txtClientIP.Text = lblIPNo.Text
        My.Forms.frmPCMonitor.ShowDialog()
    End Sub

    ''' <summary>
    ''' Saves edits only when a session ID exists. When the PC is vacant, the fields are cleared so
    ''' the next session opens blank.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If txtPCNote.Text.Length() > 200 Then
            MsgBox("Text too long. Cannot be more than 200.", MsgBoxStyle.Information)
            txtPCNote.Clear()
        Else
            If lblID.Text <> "" Then
                Call UpdateInfo()
            End If
            If booP9Vacant = True Then
                txtDuration.Text = "0.00"
                txtCharge.Text = "0.00"
                txtPaid.Text = "0.00"
                txtPCNote.Clear()
            End If
            Me.Close()
        End If

    End Sub
#End Region

#Region "Actual Paid "

    ''' <summary>
    ''' FormatCurrency throws on text that is not numeric. The field is then reset to "0" and focus
    ''' is returned so the user can re-enter it.
    ''' </summary>
    Private Sub txtPaid_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPaid.LostFocus
        Try
            txtPaid.Text = FormatCurrency(txtPaid.Text, -1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        Catch ex As Exception
            MsgBox("Enter number only")
            txtPaid.Text = "0"
            txtPaid.Focus()
        End Try
    End Sub

    ''' <summary>
    ''' Keeps a copy of the note in strPCNote with each single quote doubled.
    ''' </summary>
    Private Sub ReplaceString()
        strPCNote = txtPCNote.Text
        strPCNote = Replace(strPCNote, "'", "''")
    End Sub

#End Region

#Region "blockscreen"
    'blockscreen
    Public Sub blockScreen()

        Dim strIPadd As String
        strIPadd = lblIPNo.Text
        Dim iPort As Integer
        ' The client is expected to listen on this fixed port.
        iPort = 63000
        Dim tcpClient As TcpClient = Nothing

        Try
            Dim netStream As NetworkStream
            Dim strResponse As String
            Dim mReader As StreamReader
            Dim mWriter As StreamWriter
            ' Sends one line to port 63000 and then waits on ReadLine for one reply line. The
            ' message box appears only on an exact "###OK###". Any connection or read error is
            ' shown.
            tcpClient = New TcpClient(strIPadd, iPort)

            netStream = tcpClient.GetStream()

            mWriter = New StreamWriter(netStream)
            mWriter.WriteLine("###WARNING2###")
            mWriter.Flush()

            mReader = New StreamReader(netStream)

            strResponse = mReader.ReadLine
            If strResponse = "###OK###" Then
                MsgBox("Operation has been executed on client PC!", MsgBoxStyle.Information, "Executed")
            End If

            mReader.Close()
            mWriter.Close()
            netStream.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If tcpClient IsNot Nothing Then
                tcpClient.Close()
            End If
        End Try

    End Sub
#End Region

    Private Sub CheckAlarm()

        DBSet = New DataSet()
        DBAdapter = New OleDbDataAdapter()

        OpenDBConn()

        ' This filters on AlarmSet stored in the database, not on the checkbox.
        ' chkAlarm_CheckedChanged saves the checkbox at once so that the two stay in step.
        DBAdapter.SelectCommand = New OleDbCommand("Select * from Internet Where IntID = ? AND AlarmSet = True", DBConn)
        DBAdapter.SelectCommand.Parameters.AddWithValue("?", lblID.Text)

        DBAdapter.Fill(DBSet)
        DBConn.Close()

        ' i is never assigned, so it stays 0 and only the first matching row is read.
        Dim i As Integer
        If DBSet.Tables(0).Rows.Count > 0 Then
            ' Column 14 is read by position, so reordering the Internet table changes what is
            ' compared. The stop fires on the first tick at or after the stored
            ' time.
            If AlarmReached(DBSet.Tables(0).Rows(i).Item(14), lblStart.Text) Then
                ' StopUsage closes the session row before the warning is sent. The thread is a
                ' background thread, so it does not keep the application alive on exit.
                Try
                    Call StopUsage()
                    tmEnd.Enabled = False
                    trSendMessage = New Thread(AddressOf Me.blockScreen)
                    trSendMessage.IsBackground = True
                    trSendMessage.Start()
                Catch ex As Exception
                    MsgBox(Err.Number)
                End Try
            End If
        End If

    End Sub
    ''' <summary>
    ''' Each toggle writes the alarm settings straight to the row, so the next tick's query sees the
    ''' new AlarmSet value.
    ''' </summary>
    Private Sub chkAlarm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAlarm.CheckedChanged
        UpdateInfo()
    End Sub
    ''' <summary>
    ''' Hashes the current timestamp joined with the PC name and formats it as lower-case hex of up
    ''' to eight digits. A negative hash prints as its two's-complement form, so -1 becomes
    ''' "ffffffff".
    ''' </summary>
    Private Sub createID()
        ' The PC's name is joined, so starts on two PCs within the same second get two IDs.
        lblID.Text = (Date.Now.ToString & Me.Text).GetHashCode.ToString("x")
    End Sub
    Private Sub txtPaid_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles txtPaid.MaskInputRejected

    End Sub
End Class
