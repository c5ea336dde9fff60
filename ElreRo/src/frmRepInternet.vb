' Lists the records of the Internet table in the lv list view, either all of them or only those
' whose ToDate falls on the date chosen in dtpSort, and lets a permitted user delete one by
' double-clicking it. Every query runs on the shared DBConn, which each method opens through
' OpenDBConn and closes before it finishes, reusing shared DBSet, DBAdapter, DBCommand and DBRead
' objects rather than local ones. The Sum button reloads the day's rows, then four helpers each
' run one aggregate query and write the result into a label on frmRepSumInt before that form is
' shown modally. Deleting reads the record key back from a fixed column of the list view, so the
' column order built by both fill methods must stay in step with DeleteInfo.
Imports System.Data.OleDb
Public Class frmRepInternet


    Private Sub frmRepInternet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The list is filled with every record as soon as the form opens.
        FillList()
    End Sub


    ''' <summary>
    ''' Rebuilds the whole list from every row of Internet, one list item per row, then disposes the
    ''' data objects and closes the connection.
    ''' </summary>
    Public Sub FillList()

        DBSet = New DataSet
        DBAdapter = New OleDbDataAdapter
        DBCommand = New OleDbCommand
        OpenDBConn()
        DBAdapter.SelectCommand = New OleDbCommand("Select * from Internet", DBConn)
        DBAdapter.Fill(DBSet)

        ' Old items are cleared first so that repeated calls replace the list rather than append
        ' to it.
        lv.Items.Clear()
        Dim DBRow As DataRow
        If Not DBSet Is Nothing Then
            For Each DBRow In DBSet.Tables(0).Rows
                oItem = New ListViewItem()
                ' ToDate becomes the item text, so it is SubItems(0) and the columns added below
                ' follow as PCNo 1, StartTime 2, EndTime 3, Duration 4, Charge 5, Paid 6, IntID 7,
                ' UserID 8, Status 9 and PCNote 10.
                oItem.Text = DBRow.Item("ToDate")
                osItem = New ListViewItem.ListViewSubItem()
                ' Appending an empty string turns a database null into empty text, so rows with
                ' blank fields still load.
                osItem.Text = DBRow.Item("PCNo") & ""
                oItem.SubItems.Add(osItem)

                osItem = New ListViewItem.ListViewSubItem()
                osItem.Text = DBRow.Item("StartTime") & ""
                oItem.SubItems.Add(osItem)

                osItem = New ListViewItem.ListViewSubItem()
                osItem.Text = DBRow.Item("EndTime") & ""
                oItem.SubItems.Add(osItem)

                osItem = New ListViewItem.ListViewSubItem()
                osItem.Text = DBRow.Item("Duration") & ""
                oItem.SubItems.Add(osItem)

                osItem = New ListViewItem.ListViewSubItem()
                osItem.Text = DBRow.Item("Charge") & ""
                oItem.SubItems.Add(osItem)

                osItem = New ListViewItem.ListViewSubItem()
                osItem.Text = DBRow.Item("Paid") & ""
                oItem.SubItems.Add(osItem)

                osItem = New ListViewItem.ListViewSubItem()
                osItem.Text = DBRow.Item("IntID") & ""
                oItem.SubItems.Add(osItem)

                osItem = New ListViewItem.ListViewSubItem()
                osItem.Text = DBRow.Item("UserID") & ""
                oItem.SubItems.Add(osItem)

                osItem = New ListViewItem.ListViewSubItem()
                osItem.Text = DBRow.Item("Status") & ""
                oItem.SubItems.Add(osItem)

                osItem = New ListViewItem.ListViewSubItem()
                osItem.Text = DBRow.Item("PCNote") & ""
                oItem.SubItems.Add(osItem)

                lv.Items.Add(oItem)
            Next
        End If
        DBRow = Nothing
        DBSet.Dispose()
        DBAdapter.Dispose()
        CloseDBConn()
    End Sub
    ''' <summary>
    ''' Same layout as FillList, but only for rows whose ToDate has the date part shown in dtpSort;
    ''' errors are reported in a message box and the connection is still closed afterwards.
    ''' </summary>
    Public Sub FillListByDate()

        DBSet = New DataSet
        DBAdapter = New OleDbDataAdapter
        DBCommand = New OleDbCommand
        OpenDBConn()
        Dim DBRow As DataRow
        Try
            ' The picker's text is placed inside the quotes, so a picker showing a given date
            ' yields a query that keeps only rows whose DateValue(ToDate) matches that text.
            DBAdapter.SelectCommand = New OleDbCommand("Select * from Internet Where DateValue(ToDate) = '" & dtpSort.Text & "'", DBConn)
            DBAdapter.Fill(DBSet)

            lv.Items.Clear()
            If Not DBSet Is Nothing Then
                For Each DBRow In DBSet.Tables(0).Rows
                    oItem = New ListViewItem()
                    oItem.Text = DBRow.Item("ToDate")
                    osItem = New ListViewItem.ListViewSubItem()
                    osItem.Text = DBRow.Item("PCNo") & ""
                    oItem.SubItems.Add(osItem)

                    osItem = New ListViewItem.ListViewSubItem()
                    osItem.Text = DBRow.Item("StartTime") & ""
                    oItem.SubItems.Add(osItem)

                    osItem = New ListViewItem.ListViewSubItem()
                    osItem.Text = DBRow.Item("EndTime") & ""
                    oItem.SubItems.Add(osItem)

                    osItem = New ListViewItem.ListViewSubItem()
                    osItem.Text = DBRow.Item("Duration") & ""
                    oItem.SubItems.Add(osItem)

                    osItem = New ListViewItem.ListViewSubItem()
                    osItem.Text = DBRow.Item("Charge") & ""
                    oItem.SubItems.Add(osItem)

                    osItem = New ListViewItem.ListViewSubItem()
                    osItem.Text = DBRow.Item("Paid") & ""
                    oItem.SubItems.Add(osItem)

                    osItem = New ListViewItem.ListViewSubItem()
                    osItem.Text = DBRow.Item("IntID") & ""
                    oItem.SubItems.Add(osItem)

                    osItem = New ListViewItem.ListViewSubItem()
                    osItem.Text = DBRow.Item("UserID") & ""
                    oItem.SubItems.Add(osItem)

                    osItem = New ListViewItem.ListViewSubItem()
                    osItem.Text = DBRow.Item("Status") & ""
                    oItem.SubItems.Add(osItem)

                    osItem = New ListViewItem.ListViewSubItem()
                    osItem.Text = DBRow.Item("PCNote") & ""
                    oItem.SubItems.Add(osItem)

                    lv.Items.Add(oItem)
                Next
            End If
        Catch ex As Exception
            MsgBox("Error No: " & Err.Number & vbCrLf & Err.Description, MsgBoxStyle.Critical)
        End Try
        DBRow = Nothing
        DBSet.Dispose()
        DBAdapter.Dispose()
        CloseDBConn()
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Disposing the form both closes it and releases its controls.
        Me.Dispose()
    End Sub

    Private Sub btnAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAll.Click
        FillList()
    End Sub

    ''' <summary>
    ''' Deletion needs a TBUser row for the logged-in user name with DelTra set to Yes; only then is
    ''' the user asked to confirm.
    ''' </summary>
    Private Sub lv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv.DoubleClick

        DBSet = New DataSet
        DBAdapter = New OleDbDataAdapter
        DBSet.Clear()
        OpenDBConn()
        DBAdapter.SelectCommand = New OleDbCommand("Select * from TBUser where UserName = ? AND DelTra = Yes", DBConn)
        ' OleDb binds ? markers by position, so the name given here has no effect, and the value
        ' is the user name shown on MDIMain.
        DBAdapter.SelectCommand.Parameters.AddWithValue("@UserName", MDIMain.User.Text)
        DBAdapter.Fill(DBSet)
        ' Any matching row counts as permission.
        If DBSet.Tables(0).Rows.Count > 0 Then
            Dim Resp As Integer
            Resp = MsgBox("Sure to delete this transaction?", vbYesNo)
            If Resp = vbYes Then
                DeleteInfo()
            Else
                ' Declining the deletion reloads the full list.
                FillList()
            End If
        Else
            MsgBox("Access to delete denied! Consult system administrator.", MsgBoxStyle.Critical)
            DBAdapter.Dispose()
            DBSet.Dispose()
            DBConn.Close()
            Exit Sub
        End If
        DBRow = Nothing
        DBAdapter.Dispose()
        DBSet.Dispose()
        DBConn.Close()

    End Sub

    Private Sub DeleteInfo()
        Dim IntID As String
        Dim UN As String
        Dim Tdate As String
        Dim Sdate As String
        Dim Edate As String
        Dim Dur As String
        Dim [Char] As String
        Dim Paid As String

        ' A selected item is required here; the key comes from SubItems(7), which both fill
        ' methods load from IntID.
        IntID = lv.SelectedItems(0).SubItems(7).Text
        UN = lv.SelectedItems(0).SubItems(1).Text
        Tdate = lv.SelectedItems(0).SubItems(0).Text
        Sdate = lv.SelectedItems(0).SubItems(2).Text
        Edate = lv.SelectedItems(0).SubItems(3).Text
        Dur = lv.SelectedItems(0).SubItems(4).Text
        [Char] = lv.SelectedItems(0).SubItems(5).Text
        Paid = lv.SelectedItems(0).SubItems(6).Text

        Try
            OpenDBConn()
            'delete record
            DBCommand.CommandText = "Delete  From Internet Where IntID = ?"
            ' DBCommand is shared across the form, so earlier parameters are removed before this
            ' single one is bound.
            DBCommand.Parameters.Clear()
            DBCommand.Parameters.AddWithValue("@IntID", IntID)
            DBCommand.Connection = DBConn
            DBCommand.ExecuteNonQuery()
            CloseDBConn() 'ok, close the connection

            ' The list is reloaded in full, so a date filter in effect before the deletion is no
            ' longer applied.
            FillList()
            MsgBox("Information has been deleted.", MsgBoxStyle.OkOnly)
        Catch ex As Exception
            MsgBox("Error No: " & Err.Number & vbCrLf & Err.Description, MsgBoxStyle.Critical)
            CloseDBConn()
        End Try
    End Sub

    ''' <summary>
    ''' Refreshes the list for the chosen date, then checks on a second query whether that date has
    ''' any rows before filling and showing the summary form.
    ''' </summary>
    Private Sub btnSum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSum.Click
        FillListByDate()

        DBSet = New DataSet
        DBAdapter = New OleDbDataAdapter
        DBSet.Clear()

        OpenDBConn()

        DBAdapter.SelectCommand = New OleDbCommand("Select * from Internet where DateValue(ToDate) = '" & dtpSort.Text & "'", DBConn)
        DBAdapter.Fill(DBSet)

        If DBSet.Tables(0).Rows.Count > 0 Then
            ShowSumPaid()
            ShowSumCharge()
            ShowTotCharge()
            ShowTotPaid()
            ' Example: when the picker shows a given date, the label reads "As At " followed by
            ' that same text.
            frmRepSumInt.lblAsAt.Text = "As At " & dtpSort.Text
            frmRepSumInt.ShowDialog()
        Else
            MsgBox("No record found on " & dtpSort.Text, MsgBoxStyle.Information)
        End If

        DBAdapter.Dispose()
        DBSet.Dispose()
        DBConn.Close()
    End Sub
    ''' <summary>
    ''' Writes the total of Paid for the chosen date into lblSum2; on an error the reader and
    ''' connection are closed and the method returns early.
    ''' </summary>
    Private Sub ShowSumPaid()
        'Sum all cash paid
        Try
            OpenDBConn()
            DBCommand = New OleDbCommand("Select Sum (Paid) From Internet Where DateValue(ToDate) = '" & dtpSort.Text & "'", DBConn)
            DBRead = DBCommand.ExecuteReader
            ' An aggregate query without GROUP BY returns exactly one row, so this loop sets the
            ' label once.
            While DBRead.Read()
                frmRepSumInt.lblSum2.Text = CStr(DBRead(0))
            End While
        Catch ex As Exception
            MsgBox("Error No: " & Err.Number & vbCrLf & Err.Description, MsgBoxStyle.Critical)
            If Not DBRead Is Nothing Then DBRead.Close()
            CloseDBConn()
            Exit Sub
        End Try

        DBRead.Close()
        DBCommand.Dispose()
        CloseDBConn()
    End Sub

    ''' <summary>
    ''' Writes the total of Charge for the chosen date into lblSum1.
    ''' </summary>
    Private Sub ShowSumCharge()
        OpenDBConn()
        DBCommand = New OleDbCommand("Select Sum (Charge) From Internet Where DateValue(ToDate) = '" & dtpSort.Text & "'", DBConn)
        DBRead = DBCommand.ExecuteReader
        While DBRead.Read()
            frmRepSumInt.lblSum1.Text = CStr(DBRead(0))
        End While
        DBRead.Close()
        DBCommand.Dispose()
        CloseDBConn()
    End Sub
    ''' <summary>
    ''' Writes the total of Charge across every date into lblTotCharge.
    ''' </summary>
    Private Sub ShowTotCharge()
        OpenDBConn()
        DBCommand = New OleDbCommand("Select Sum (Charge) From Internet", DBConn)
        DBRead = DBCommand.ExecuteReader
        While DBRead.Read()
            frmRepSumInt.lblTotCharge.Text = CStr(DBRead(0))
        End While
        DBRead.Close()
        DBCommand.Dispose()
        CloseDBConn()
    End Sub
    ''' <summary>
    ''' Writes the total of Paid across every date into lblTotPaid.
    ''' </summary>
    Private Sub ShowTotPaid()
        OpenDBConn()
        DBCommand = New OleDbCommand("Select Sum (Paid) From Internet", DBConn)
        DBRead = DBCommand.ExecuteReader
        While DBRead.Read()
            frmRepSumInt.lblTotPaid.Text = CStr(DBRead(0))
        End While
        DBRead.Close()
        DBCommand.Dispose()
        CloseDBConn()
    End Sub

    ''' <summary>
    ''' Any change of date reloads the list filtered to the new day.
    ''' </summary>
    Private Sub dtpSort_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpSort.ValueChanged
        FillListByDate()
    End Sub
End Class
