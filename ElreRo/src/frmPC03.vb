' Runs one workstation's timed session from a dialog: starting it writes a new Internet row keyed
' by a generated ID, each tmEnd tick recomputes duration and charge, and ending it writes the end
' time, totals and status back to that row. Session state lives outside the form in booP3Active,
' booP3Vacant and mySec3, so reopening the dialog rebuilds its layout from those flags.
' MDIMain.toolPack.Text picks which of four main forms gets its slot-3 tile, ID label and timer
' updated. When the alarm time is reached, the session is stopped and a background thread sends a
' lock message to the PC's IP address.
Imports System.Threading
Imports System.Net.Sockets
Imports System.IO
Public Class frmPC03

    ''' <summary>
    ''' Holds the most recent thread started by CheckAlarm to send the lock message; each alarm
    ''' replaces it.
    ''' </summary>
    Private trSendMessage As Thread

    Private Sub frmPC03_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' If neither flag is set, neither layout runs, and the buttons keep their designer states.
        If booP3Active Then
            StatActive()
        ElseIf booP3Vacant Then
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

        ' If toolPack.Text matches none of the four pack names, no main form is touched.
        If MDIMain.toolPack.Text = "10Pack" Then
            frmMainInternet.lblP3.Text = "0.00"
            frmMainInternet.tmP3.Enabled = False
        ElseIf MDIMain.toolPack.Text = "Home" Then
            frmMainInternetHome.lblP3.Text = "0.00"
            frmMainInternetHome.tmP3.Enabled = False
        ElseIf MDIMain.toolPack.Text = "20Pack" Then
            frmMainInternet20.lblP3.Text = "0.00"
            frmMainInternet20.tmP3.Enabled = False
        ElseIf MDIMain.toolPack.Text = "MC" Then
            frmMainInternetMC.lblP3.Text = "0.00"
            frmMainInternetMC.tmP3.Enabled = False
        End If

        lblStart.Enabled = True
        lblEnd.Enabled = False
        ' tmStart keeps lblStart showing the live clock, so whatever it shows at the moment Start
        ' is clicked becomes the recorded start time.
        tmStart.Start()
        tmStart.Enabled = True
    End Sub


    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        ' Over-long notes are cleared entirely, not cut to 200 characters, and no session starts.
        If txtPCNote.Text.Length > 200 Then
            MsgBox("Text too long. Cannot be more than 200.", MsgBoxStyle.Information)
            txtPCNote.Clear()
            Return
        End If

        ' The ID is the hex hash of the current time text joined with this PC's name, so starts
        ' on different PCs in the same second get different IDs.
        createID()
        ' StatActive sets lblStatus to "Active" before InsertInfo, so the new row is stored as
        ' Active.
        StatActive()
        txtDuration.Text = "0.00"
        txtCharge.Text = "0.00"
        txtPaid.Text = "0.00"

        ' InsertInfo must follow createID, because lblID.Text is the key that every later update
        ' and CheckAlarm query matches on.
        InsertInfo()

        booP3Active = True
        booP3Vacant = False

        If MDIMain.toolPack.Text = "10Pack" Then
            frmMainInternet.pic03.BackColor = Color.Red
            frmMainInternet.lblID3.Text = lblID.Text
            frmMainInternet.tmP3.Start()
            frmMainInternet.tmP3.Enabled = True
        ElseIf MDIMain.toolPack.Text = "20Pack" Then
            frmMainInternet20.pic03.BackColor = Color.Red
            frmMainInternet20.lblID3.Text = lblID.Text
            frmMainInternet20.tmP3.Start()
            frmMainInternet20.tmP3.Enabled = True
        ElseIf MDIMain.toolPack.Text = "Home" Then
            frmMainInternetHome.pic03.BackColor = Color.Red
            frmMainInternetHome.lblID3.Text = lblID.Text
            frmMainInternetHome.tmP3.Start()
            frmMainInternetHome.tmP3.Enabled = True
        ElseIf MDIMain.toolPack.Text = "MC" Then
            frmMainInternetMC.pic03.BackColor = Color.Red
            frmMainInternetMC.lblID3.Text = lblID.Text
            frmMainInternetMC.tmP3.Start()
            frmMainInternetMC.tmP3.Enabled = True
        End If

        ' The elapsed counter restarts at 0 for each session, and tmStart stops so lblStart stays
        ' frozen at the start time.
        mySec3 = 0
        tmStart.Stop()
        tmStart.Enabled = False
        tmEnd.Start()
        tmEnd.Enabled = True

        OpenDBSetRate()

        btnSave.Text = "Save"


    End Sub

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        Dim myInput As Integer
        myInput = MsgBox("Sure to end session?", MsgBoxStyle.YesNo)

        ' Only a Yes answer ends the session; any other answer leaves it running unchanged.
        If myInput = vbYes Then
            StopUsage()
        Else
            Exit Sub
        End If


    End Sub

    Private Sub StopUsage()
        ' StatVacant runs before UpdateEndInfo, so the stored Status becomes "Vacant"; tmEnd stops
        ' before the writes, so the saved duration and charge are the last ticked values.
        StatVacant()
        booP3Vacant = True
        booP3Active = False
        tmEnd.Stop()
        tmEnd.Enabled = False
        UpdateInfo()
        UpdateEndInfo()

        If MDIMain.toolPack.Text = "10Pack" Then
            frmMainInternet.pic03.BackColor = Color.LawnGreen
            frmMainInternet.lblID3.Text = ""
        ElseIf MDIMain.toolPack.Text = "20Pack" Then
            frmMainInternet20.pic03.BackColor = Color.LawnGreen
            frmMainInternet20.lblID3.Text = ""
        ElseIf MDIMain.toolPack.Text = "Home" Then
            frmMainInternetHome.pic03.BackColor = Color.LawnGreen
            frmMainInternetHome.lblID3.Text = ""
        ElseIf MDIMain.toolPack.Text = "MC" Then
            frmMainInternetMC.pic03.BackColor = Color.LawnGreen
            frmMainInternetMC.lblID3.Text = ""
        End If

    End Sub

    Private Sub InsertInfo()

        DBCommand = New OleDb.OleDbCommand
        ' OleDb binds "?" placeholders by position, not by name, so the 12 AddWithValue calls must
        ' stay in the column order. EndTime is written as an empty literal until UpdateEndInfo
        ' fills it.
        DBCommand.CommandText = "Insert Into Internet (IntID,PCNo,ToDate,StartTime, EndTime, Duration,Charge,PCNote,Paid,Status,AlarmSet, AlarmTime,UserID) Values (? , ?, ?, ?, '', ?, ?, ?, ?, ?, ?, ?,?)"
        DBCommand.Parameters.AddWithValue("?", lblID.Text)
        DBCommand.Parameters.AddWithValue("?", Me.Text)
        DBCommand.Parameters.AddWithValue("?", CStr(MainDate))
        DBCommand.Parameters.AddWithValue("?", lblStart.Text)
        DBCommand.Parameters.AddWithValue("?", txtDuration.Text)
        DBCommand.Parameters.AddWithValue("?", txtCharge.Text)
        DBCommand.Parameters.AddWithValue("?", txtPCNote.Text)
        DBCommand.Parameters.AddWithValue("?", txtPaid.Text)
        DBCommand.Parameters.AddWithValue("?", lblStatus.Text)
        ' CheckState becomes its integer text: "0" unchecked, "1" checked, "2" indeterminate.
        DBCommand.Parameters.AddWithValue("?", CStr(CInt(chkAlarm.CheckState)))
        DBCommand.Parameters.AddWithValue("?", dtpAlarm.Text)
        DBCommand.Parameters.AddWithValue("?", MDIMain.User.Text)
        OpenDBConn()

        DBCommand.Connection = DBConn
        ' A failed insert only shows a message; the session still starts, but later updates will
        ' find no row with this ID.
        Try
            DBCommand.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Error No:" & Err.Number & vbCrLf & Err.Description, MsgBoxStyle.Critical)
        End Try
        DBCommand.Parameters.Clear()
        DBCommand.Dispose()
        CloseDBConn()

    End Sub

    Private Sub UpdateInfo()
        ReplaceString()

        ' Reuses the shared DBCommand rather than creating one, so one must already be assigned.
        ' There is no Try here, so a database error passes up to the caller.
        OpenDBConn()
        DBCommand.Parameters.Clear()
        DBCommand.CommandText = "Update Internet Set Paid = ?, PCNote = ?, AlarmSet = ?, AlarmTime = ? Where IntID = ?"
        DBCommand.Parameters.AddWithValue("?", txtPaid.Text)
        DBCommand.Parameters.AddWithValue("?", txtPCNote.Text)
        DBCommand.Parameters.AddWithValue("?", CStr(CInt(chkAlarm.CheckState)))
        DBCommand.Parameters.AddWithValue("?", dtpAlarm.Text)
        DBCommand.Parameters.AddWithValue("?", lblID.Text)
        DBCommand.Connection = DBConn
        DBCommand.ExecuteNonQuery()
        DBCommand.Parameters.Clear()
        CloseDBConn()
    End Sub

    Private Sub UpdateEndInfo()
        OpenDBConn()
        DBCommand.Parameters.Clear()
        DBCommand.CommandText = "Update Internet Set EndTime = ?, Duration = ?, Charge = ?, Status = ? Where IntID = ?"
        ' lblEnd holds the time of the last tmEnd tick, which serves as the session end time.
        DBCommand.Parameters.AddWithValue("?", lblEnd.Text)
        DBCommand.Parameters.AddWithValue("?", txtDuration.Text)
        DBCommand.Parameters.AddWithValue("?", txtCharge.Text)
        DBCommand.Parameters.AddWithValue("?", lblStatus.Text)
        DBCommand.Parameters.AddWithValue("?", lblID.Text)
        DBCommand.Connection = DBConn
        DBCommand.ExecuteNonQuery()
        DBCommand.Parameters.Clear()
        CloseDBConn()
    End Sub

    Public Sub BindIPNo()
        DBSet = New DataSet
        DBAdapter = New OleDb.OleDbDataAdapter

        OpenDBConn()
        ' Only the first matching row is read; if none matches, lblIPNo keeps its previous text.
        DBAdapter.SelectCommand = New OleDb.OleDbCommand("Select IPAdd from IPAdd where PCNo ='" & Me.Text & "'", DBConn)
        DBAdapter.Fill(DBSet)

        If DBSet.Tables(0).Rows.Count > 0 Then
            DBRow = DBSet.Tables(0).Rows(0)
            ' Appending "" turns a null IPAdd into an empty string instead of failing.
            lblIPNo.Text = DBRow.Item("IPAdd") & ""
        End If
        DBRow = Nothing
        DBAdapter.Dispose()
        DBSet.Dispose()
        DBConn.Close()
    End Sub



    Private Sub tmStart_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmStart.Tick
        lblStart.Text = TimeOfDay()
    End Sub

    Private Sub tmEnd_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmEnd.Tick

        lblEnd.Text = TimeOfDay()

        ' mySec3 counts ticks, and duration is that count divided by 60. Example: 90 ticks give
        ' 1.5, and with xRate 20 the charge is 1.5 × 20 / 60 = 0.50. The charge is worked out from
        ' the formatted duration text, not from mySec3.
        mySec3 += 1
        txtDuration.Text = FormatNumber((mySec3 / 60), -1)
        txtCharge.Text = FormatCurrency((CDbl(txtDuration.Text) * xRate) / 60, -1)

        If chkAlarm.Checked = True Then
            ' The alarm query runs on every tick while the box is checked, so each tick opens a
            ' database connection.
            CheckAlarm()
        End If
    End Sub

    Private Sub btnAction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAction.Click
        frmPCMonitor.txtPCNo.Text = Me.Text
        frmPCMonitor.txtClientIP.Text = lblIPNo.Text

        ' ShowDialog blocks this form until the monitor dialog closes.
        frmPCMonitor.ShowDialog()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If txtPCNote.Text.Length > 200 Then
            MsgBox("Text too long. Cannot be more than 200.", MsgBoxStyle.Information)
            txtPCNote.Clear()
            Return
        End If

        ' An empty lblID means no session was ever started here, so there is no row to update.
        If lblID.Text <> "" Then
            UpdateInfo()
        End If

        ' A vacant PC's fields are reset before closing, so the next opening shows zeros and an
        ' empty note.
        If booP3Vacant = True Then
            txtDuration.Text = "0.00"
            txtCharge.Text = "0.00"
            txtPaid.Text = "0.00"
            txtPCNote.Clear()
        End If

        Me.Close()

    End Sub

    Private Sub txtPaid_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPaid.LostFocus
        Try
            ' FormatCurrency throws on text that is not a number; the catch puts back "0" and
            ' returns focus so the user must correct it.
            txtPaid.Text = FormatCurrency(txtPaid.Text, -1)
        Catch ex As Exception
            MsgBox("Enter valid amount only.")
            txtPaid.Text = "0"
            txtPaid.Focus()
        End Try
    End Sub

    Private Sub ReplaceString()

        strPCNote = txtPCNote.Text
        ' Doubles each single quote into strPCNote for use in SQL literals, e.g. O'Neil becomes
        ' O''Neil; txtPCNote itself is left as typed.
        strPCNote = Replace(strPCNote, "'", "''")
    End Sub

    ''' <summary>
    ''' Sends one line to the client on port 63000 and waits for one reply line. The message box
    ''' appears only for "###OK###". Any failure, such as no IP or a refused connection, shows its message.
    ''' </summary>
    Public Sub blockScreen()
        Dim server As String = lblIPNo.Text
        Dim port As Int32 = 63000

        Dim Sender As String
        Dim client As TcpClient = Nothing
        Try
            ' The constructor connects right away and throws if the host is unreachable, which the
            ' catch shows as a message.
            client = New TcpClient(server, port)
            Dim mystream As NetworkStream = client.GetStream

            Dim streamw As StreamWriter = New StreamWriter(mystream)
            streamw.WriteLine("###WARNING2###")
            streamw.Flush()
            Dim streamr As StreamReader = New StreamReader(mystream)
            ' ReadLine waits for the client's reply and returns Nothing if the connection closes
            ' first, in which case no confirmation appears.
            Sender = streamr.ReadLine

            If Sender = "###OK###" Then
                MsgBox("Operation has been executed on client PC!", MsgBoxStyle.Information, "Executed")
            End If

            streamr.Close()
            streamw.Close()
            mystream.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If client IsNot Nothing Then
                client.Close()
            End If
        End Try

    End Sub

    Private Sub CheckAlarm()
        Dim i As Integer
        DBSet = New DataSet
        DBAdapter = New OleDb.OleDbDataAdapter

        OpenDBConn()
        ' Rows come back only if the stored AlarmSet counts as True, so an unchecked alarm in the
        ' database stops nothing even while the box is checked.
        DBAdapter.SelectCommand = New OleDb.OleDbCommand("Select * from Internet Where IntID ='" & lblID.Text & "' AND AlarmSet = True", DBConn)
        DBAdapter.Fill(DBSet)
        DBConn.Close()

        If DBSet.Tables(0).Rows.Count > 0 Then
            ' The alarm time is read by column position, so the Internet table must keep it at
            ' index 14. i is never assigned, so only the first row is used. The stop fires on the
            ' first tick at or after the stored time.
            If AlarmReached(DBSet.Tables(0).Rows(i).Item(14), lblStart.Text) Then
                Try
                    StopUsage()
                    tmEnd.Enabled = False

                    ' The send runs on a background thread so that waiting for the client's reply
                    ' does not freeze the form, and IsBackground lets the application exit while
                    ' the send is still waiting.
                    trSendMessage = New Thread(AddressOf blockScreen)
                    trSendMessage.IsBackground = True
                    trSendMessage.Start()

                Catch ex As Exception
                    MsgBox(Err.Number)
                End Try

            End If
        End If
    End Sub

    Private Sub chkAlarm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAlarm.CheckedChanged
        ' Saves the alarm setting as soon as it changes. Before any session exists lblID is empty,
        ' so the update targets IntID = "".
        UpdateInfo()
    End Sub

    Private Sub createID()
        ' GetHashCode gives a 32-bit integer, which is written as at most eight lowercase hex
        ' digits.
        lblID.Text = (DateTime.Now.ToString & Me.Text).GetHashCode.ToString("x")
    End Sub

    Private Sub txtPaid_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles txtPaid.MaskInputRejected

    End Sub
End Class
