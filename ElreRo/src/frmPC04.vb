''' <summary>
''' Runs one workstation's rental session. Start creates a session ID, inserts an Internet row and
''' starts tmEnd, which adds up duration and charge each tick; ending by hand or by a reached alarm
''' marks the PC vacant and updates that row. State lives in shared variables (booP4Active,
''' booP4Vacant, mySec4, xRate, DBCommand, DBConn). Status is mirrored onto whichever main form
''' matches MDIMain.toolPack.Text. UpdateInfo and UpdateEndInfo clear and refill the shared
''' DBCommand instead of creating one. On an alarm, a background thread sends a block message to the
''' client address that BindIPNo loaded.
''' </summary>
Public Class frmPC04
    ''' <summary>
    ''' Holds the thread that CheckAlarm starts to run blockScreen.
    ''' </summary>
    Dim trSendMessage As System.Threading.Thread

    ''' <summary>
    ''' Rebuilds the controls from the shared flags; if neither flag is set, no status branch runs
    ''' and only the IP lookup happens.
    ''' </summary>
    Private Sub frmPC04_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If booP4Active = True Then
            StatActive()
        ElseIf booP4Vacant = True Then
            StatVacant()
            ' On a vacant PC the save button only closes the form; btnStart_Click sets its caption
            ' back to "Save".
            btnSave.Text = "Close"
        End If

        BindIPNo()
    End Sub
    ''' <summary>
    ''' Only switches controls and the status label; the timers are left to the callers.
    ''' </summary>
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

        ' Clears the cost label and stops the per-PC timer on the main form for the active pack;
        ' any other pack text leaves all main forms untouched.
        If MDIMain.toolPack.Text = "10Pack" Then
            frmMainInternet.lblP4.Text = "0.00"
            frmMainInternet.tmP4.Enabled = False
        ElseIf MDIMain.toolPack.Text = "Home" Then
            frmMainInternetHome.lblP4.Text = "0.00"
            frmMainInternetHome.tmP4.Enabled = False
        ElseIf MDIMain.toolPack.Text = "20Pack" Then
            frmMainInternet20.lblP4.Text = "0.00"
            frmMainInternet20.tmP4.Enabled = False
        ElseIf MDIMain.toolPack.Text = "MC" Then
            frmMainInternetMC.lblP4.Text = "0.00"
            frmMainInternetMC.tmP4.Enabled = False
        End If

        lblStart.Enabled = True
        lblEnd.Enabled = False

        ' tmStart keeps lblStart showing the current clock while the PC is vacant, so a session's
        ' start time is the value from the last tick before Start.
        tmStart.Start()
        tmStart.Enabled = True
    End Sub
    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        ' The 200-character limit is checked before anything is written, and a note that is too
        ' long is discarded.
        If Me.txtPCNote.Text.Length > 200 Then
            MsgBox("Text too long. Cannot be more than 200.", MsgBoxStyle.Information)
            Me.txtPCNote.Clear()
            Exit Sub
        Else
            ' createID must run first because InsertInfo and the main form's lblID4 both read
            ' lblID.Text.
            createID()

            StatActive()
            txtDuration.Text = "0.00"
            txtCharge.Text = "0.00"
            txtPaid.Text = "0.00"
            ' Runs after StatActive and the zeroing above, so the new row is stored with Status
            ' "Active" and zero amounts.
            InsertInfo()
            booP4Active = True
            booP4Vacant = False

            If MDIMain.toolPack.Text = "10Pack" Then
                frmMainInternet.pic04.BackColor = Color.Red
                frmMainInternet.lblID4.Text = lblID.Text
                frmMainInternet.tmP4.Start()
                frmMainInternet.tmP4.Enabled = True
            ElseIf MDIMain.toolPack.Text = "20Pack" Then
                frmMainInternet20.pic04.BackColor = Color.Red
                frmMainInternet20.lblID4.Text = lblID.Text
                frmMainInternet20.tmP4.Start()
                frmMainInternet20.tmP4.Enabled = True
            ElseIf MDIMain.toolPack.Text = "Home" Then
                frmMainInternetHome.pic04.BackColor = Color.Red
                frmMainInternetHome.lblID4.Text = lblID.Text
                frmMainInternetHome.tmP4.Start()
                frmMainInternetHome.tmP4.Enabled = True
            ElseIf MDIMain.toolPack.Text = "MC" Then
                frmMainInternetMC.pic04.BackColor = Color.Red
                frmMainInternetMC.lblID4.Text = lblID.Text
                frmMainInternetMC.tmP4.Start()
                frmMainInternetMC.tmP4.Enabled = True
            End If

            ' The counter restarts at zero for tmEnd; stopping tmStart freezes lblStart at the
            ' session's start time.
            mySec4 = 0
            tmStart.Stop()
            tmStart.Enabled = False
            tmEnd.Start()
            tmEnd.Enabled = True
            OpenDBSetRate()
            btnSave.Text = "Save"
        End If
    End Sub
    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        Dim answer As Integer
        ' MsgBox returns a MsgBoxResult, which is compared as a number below.
        answer = MsgBox("Sure to end session?", MsgBoxStyle.YesNo)

        If answer = MsgBoxResult.Yes Then
            StopUsage()

        Else
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' StatVacant runs before UpdateEndInfo, so the stored Status is "Vacant". tmEnd is stopped
    ''' first so the end time, duration and charge written are those of the last tick.
    ''' </summary>
    Private Sub StopUsage()
        StatVacant()
        booP4Vacant = True
        booP4Active = False
        tmEnd.Stop()
        tmEnd.Enabled = False

        UpdateInfo()
        UpdateEndInfo()

        If MDIMain.toolPack.Text = "10Pack" Then
            frmMainInternet.pic04.BackColor = Color.LawnGreen
            frmMainInternet.lblID4.Text = ""
        ElseIf MDIMain.toolPack.Text = "20Pack" Then
            frmMainInternet20.pic04.BackColor = Color.LawnGreen
            frmMainInternet20.lblID4.Text = ""
        ElseIf MDIMain.toolPack.Text = "Home" Then
            frmMainInternetHome.pic04.BackColor = Color.LawnGreen
            frmMainInternetHome.lblID4.Text = ""
        ElseIf MDIMain.toolPack.Text = "MC" Then
            frmMainInternetMC.pic04.BackColor = Color.LawnGreen
            frmMainInternetMC.lblID4.Text = ""
        End If
    End Sub
    Private Sub InsertInfo()
        DBCommand = New OleDb.OleDbCommand
        ' EndTime is inserted as a literal empty string, leaving twelve placeholders. OleDb binds
        ' them by position, not by name, so the AddWithValue order below must follow the column
        ' list.
        DBCommand.CommandText = "Insert Into Internet (IntID,PCNo,ToDate,StartTime, EndTime, Duration," & _
                                "Charge,PCNote,Paid,Status,AlarmSet, AlarmTime,UserID) Values (?, ?, ?, ?, '', ?, ?, ?, ?, ?, ?, ?, ?)"
        DBCommand.Parameters.AddWithValue("@IntID", lblID.Text)
        DBCommand.Parameters.AddWithValue("@PCNo", Me.Text)
        DBCommand.Parameters.AddWithValue("@ToDate", CStr(MainDate))
        DBCommand.Parameters.AddWithValue("@StartTime", lblStart.Text)
        DBCommand.Parameters.AddWithValue("@Duration", txtDuration.Text)
        DBCommand.Parameters.AddWithValue("@Charge", txtCharge.Text)
        DBCommand.Parameters.AddWithValue("@PCNote", txtPCNote.Text)
        DBCommand.Parameters.AddWithValue("@Paid", txtPaid.Text)
        DBCommand.Parameters.AddWithValue("@Status", lblStatus.Text)
        ' Stores the check state as numeric text: Unchecked "0", Checked "1", Indeterminate "2".
        DBCommand.Parameters.AddWithValue("@AlarmSet", CStr(CInt(chkAlarm.CheckState)))
        DBCommand.Parameters.AddWithValue("@AlarmTime", dtpAlarm.Text)
        DBCommand.Parameters.AddWithValue("@UserID", MDIMain.User.Text)

        OpenDBConn()
        DBCommand.Connection = DBConn
        Try
            DBCommand.ExecuteNonQuery()
        Catch ex As Exception
            ' A failed insert is only shown to the user, so the session keeps running on screen
            ' with no row behind it.
            MsgBox("Error No:" & Err.Number & vbCrLf & Err.Description, MsgBoxStyle.Critical)
        End Try
        DBCommand.Dispose()
        CloseDBConn()
    End Sub
    Private Sub UpdateInfo()
        ReplaceString()
        OpenDBConn()
        ' Placeholders bind by position, so the IntID parameter must be added last to match the
        ' Where clause.
        DBCommand.CommandText = "Update Internet Set Paid = ?, PCNote = ?, AlarmSet = ?, AlarmTime = ? Where IntID = ?"
        DBCommand.Parameters.Clear()
        DBCommand.Parameters.AddWithValue("@Paid", txtPaid.Text)
        DBCommand.Parameters.AddWithValue("@PCNote", txtPCNote.Text)
        DBCommand.Parameters.AddWithValue("@AlarmSet", CStr(CInt(chkAlarm.CheckState)))
        DBCommand.Parameters.AddWithValue("@AlarmTime", dtpAlarm.Text)
        DBCommand.Parameters.AddWithValue("@IntID", lblID.Text)
        DBCommand.Connection = DBConn
        ' Unlike InsertInfo there is no Try here, so a database error goes back to StopUsage,
        ' btnSave_Click or the alarm checkbox handler.
        DBCommand.ExecuteNonQuery()
        CloseDBConn()
    End Sub
    Private Sub UpdateEndInfo()
        OpenDBConn()
        DBCommand.CommandText = "Update Internet Set EndTime = ?, Duration = ?, Charge = ?, Status = ? Where IntID = ?"
        DBCommand.Parameters.Clear()
        DBCommand.Parameters.AddWithValue("@EndTime", lblEnd.Text)
        DBCommand.Parameters.AddWithValue("@Duration", txtDuration.Text)
        DBCommand.Parameters.AddWithValue("@Charge", txtCharge.Text)
        DBCommand.Parameters.AddWithValue("@Status", lblStatus.Text)
        DBCommand.Parameters.AddWithValue("@IntID", lblID.Text)
        DBCommand.Connection = DBConn
        DBCommand.ExecuteNonQuery()
        CloseDBConn()
    End Sub
    ''' <summary>
    ''' Looks up the address by the form caption used as PCNo; with no matching row, lblIPNo keeps
    ''' its existing text.
    ''' </summary>
    Public Sub BindIPNo()
        DBSet = New DataSet
        DBAdapter = New OleDb.OleDbDataAdapter

        OpenDBConn()
        DBAdapter.SelectCommand = New OleDb.OleDbCommand("Select IPAdd from IPAdd where PCNo = ?", DBConn)
        DBAdapter.SelectCommand.Parameters.AddWithValue("@PCNo", Me.Text)
        DBAdapter.Fill(DBSet)
        If DBSet.Tables(0).Rows.Count > 0 Then
            DBRow = DBSet.Tables(0).Rows(0)
            ' Concatenating "" turns a DBNull address into an empty string instead of throwing.
            lblIPNo.Text = DBRow.Item("IPAdd") & ""
        End If
        DBRow = Nothing
        DBAdapter.Dispose()
        DBSet.Dispose()
        DBConn.Close()
    End Sub
    Private Sub tmStart_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmStart.Tick
        ' TimeOfDay is the current time with the date part zeroed, converted to text for the
        ' label.
        lblStart.Text = TimeOfDay
    End Sub

    Private Sub tmEnd_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmEnd.Tick
        lblEnd.Text = TimeOfDay
        mySec4 = mySec4 + 1

        ' Duration is ticks divided by 60. For example, 90 ticks gives 1.5, and with xRate 30 the
        ' charge is 1.5 × 30 / 60 = 0.75. The charge is computed from the formatted duration text,
        ' so after 100 ticks it uses the rounded "1.67" under regional settings with two digits.
        txtDuration.Text = FormatNumber(mySec4 / 60, -1)
        txtCharge.Text = FormatCurrency(CDbl(txtDuration.Text) * xRate / 60, -1)

        ' The alarm query runs on every tick, but only while the box is checked.
        If chkAlarm.Checked = True Then
            CheckAlarm()
        End If

    End Sub

    Private Sub btnAction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAction.Click
        ' Passes this PC's name and address to the monitor dialog, which is shown modally.
        frmPCMonitor.txtPCNo.Text = Me.Text
        frmPCMonitor.txtClientIP.Text = lblIPNo.Text
        frmPCMonitor.ShowDialog()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If Me.txtPCNote.Text.Length > 200 Then
            MsgBox("Text too long. Cannot be more than 200.", MsgBoxStyle.Information)
            Me.txtPCNote.Clear()
            Exit Sub
        Else
            ' An empty ID means no session was started from this form, so there is no row to
            ' update.
            If lblID.Text <> "" Then
                UpdateInfo()
            End If
            ' Clears the fields when closing a vacant PC so the next opening shows zeros.
            If booP4Vacant = True Then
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
            ' FormatCurrency throws on non-numeric text; the fallback resets the value to "0" and
            ' returns focus to the field.
            txtPaid.Text = FormatCurrency(txtPaid.Text, -1)
        Catch ex As Exception
            MsgBox("Enter number only")
            txtPaid.Text = "0"
            txtPaid.Focus()
        End Try
    End Sub
    ''' <summary>
    ''' Copies the note into strPCNote with each single quote doubled.
    ''' </summary>
    Private Sub ReplaceString()
        strPCNote = txtPCNote.Text
        strPCNote = Replace(strPCNote, "'", "''")
    End Sub
    ''' <summary>
    ''' Sends one line to the client PC on port 63000 and waits for one reply line. Only "###OK###"
    ''' produces that message; any exception shows its own, so an unreachable PC is reported.
    ''' </summary>
    Sub blockScreen()
        ' The address comes from lblIPNo, which BindIPNo fills from the IPAdd table.
        Dim ip As String = lblIPNo.Text
        Dim port As Integer = 63000
        Dim client As System.Net.Sockets.TcpClient = Nothing

        Try
            client = New System.Net.Sockets.TcpClient(ip, port)
            Dim ns As System.Net.Sockets.NetworkStream = client.GetStream
            Dim sw As New System.IO.StreamWriter(ns)
            sw.WriteLine("###WARNING2###")
            sw.Flush()
            Dim read As New System.IO.StreamReader(ns)
            Dim admsg As String
            ' ReadLine waits until the client sends a line or closes the connection. Because this
            ' runs on trSendMessage, the form is not held up while it waits.
            admsg = read.ReadLine
            If admsg = "###OK###" Then
                MsgBox("Operation has been executed on client PC!", MsgBoxStyle.Information, "Executed")
            End If
            read.Close()
            sw.Close()
            ns.Close()
        Catch ex1 As Exception
            MsgBox(ex1.Message)
        Finally
            If client IsNot Nothing Then client.Close()
        End Try
    End Sub
    Private Sub CheckAlarm()
        DBSet = New DataSet
        DBAdapter = New OleDb.OleDbDataAdapter

        OpenDBConn()
        ' Returns a row only when this session's row also has the alarm flag set in the database.
        DBAdapter.SelectCommand = New OleDb.OleDbCommand("Select * from Internet Where IntID = ? AND AlarmSet = True", DBConn)
        DBAdapter.SelectCommand.Parameters.AddWithValue("@IntID", lblID.Text)
        DBAdapter.Fill(DBSet)
        DBConn.Close()
        Dim counter As Integer
        If DBSet.Tables(0).Rows.Count > 0 Then
            ' Column 14 is taken by position, so the column order of Internet must not change. The
            ' stop fires on the first tick at or after the stored time.
            If AlarmReached(DBSet.Tables(0).Rows(counter)(14), lblStart.Text) Then
                Try
                    ' The session is closed and its row written before the block message is sent.
                    ' Exit Sub ends this tick's handling.
                    StopUsage()
                    tmEnd.Enabled = False

                    trSendMessage = New System.Threading.Thread(New System.Threading.ThreadStart(AddressOf blockScreen))
                    ' As a background thread, a pending socket wait does not keep the application
                    ' alive after the forms close.
                    trSendMessage.IsBackground = True

                    trSendMessage.Start()
                    Exit Sub
                Catch ex1 As Exception
                    MsgBox(Err.Number)
                    Exit Sub
                End Try
            End If
        End If
    End Sub
    Private Sub chkAlarm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAlarm.CheckedChanged
        ' Every check or uncheck writes the alarm state and note to the session row at once.
        UpdateInfo()
    End Sub
    ''' <summary>
    ''' The time string carries this PC's name, so starts on two PCs in the same second differ. A
    ''' negative hash prints as 8 hex digits, for example -1 becomes "ffffffff".
    ''' </summary>
    Private Sub createID()
        ' The ID is the hash of the current date-time text plus the form caption, formatted as
        ' lowercase hexadecimal.
        Me.lblID.Text = (DateTime.Now.ToString & Me.Text).GetHashCode.ToString("x")
    End Sub
    Private Sub txtPaid_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles txtPaid.MaskInputRejected

    End Sub
End Class
