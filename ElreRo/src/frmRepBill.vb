' Windows form that lists rows of the Bill table in the list view lv, either every row or only
' those whose PayDate matches the date picker, and lets a permitted user delete a row by
' double-clicking it. All queries share the variables DBSet, DBAdapter, DBCommand, DBRead and
' DBConn, which each routine re-creates or reuses between OpenDBConn and CloseDBConn. The summary
' button totals PayAmt across all bills into frmRepSum and then shows that form modally.
Imports System.Data.OleDb
Public Class frmRepBill
    ''' <summary>
    ''' Reloads every Bill row. BillType becomes the item text (SubItems(0)), followed by PayDate,
    ''' PayAmt, BillID and LogBy at subitem indexes 1 to 4. DeleteInfo depends on this order.
    ''' </summary>
    Public Sub FillList()
        Dim DBRow As DataRow
        DBSet = New DataSet
        DBAdapter = New OleDbDataAdapter
        DBCommand = New OleDbCommand
        OpenDBConn()
        DBAdapter.SelectCommand = New OleDbCommand("Select * from Bill", DBConn)
        DBAdapter.Fill(DBSet)
        lv.Items.Clear()
        If Not (DBSet Is Nothing) Then
            For Each DBRow In DBSet.Tables(0).Rows
                oItem = New ListViewItem
                oItem.Text = DBRow("BillType")
                osItem = New ListViewItem.ListViewSubItem
                ' Appending "" turns a DBNull field into an empty string instead of failing the
                ' assignment.
                osItem.Text = DBRow("PayDate") & ""
                oItem.SubItems.Add(osItem)
                osItem = New ListViewItem.ListViewSubItem
                osItem.Text = DBRow("PayAmt") & ""
                oItem.SubItems.Add(osItem)
                osItem = New ListViewItem.ListViewSubItem
                osItem.Text = DBRow("BillID") & ""
                oItem.SubItems.Add(osItem)
                osItem = New ListViewItem.ListViewSubItem
                osItem.Text = DBRow("LogBy") & ""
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
    ''' Same layout as FillList, but only rows whose PayDate equals the picker's date.
    ''' </summary>
    Public Sub FillListByDate()
        Dim DBRow As DataRow
        DBSet = New DataSet
        DBAdapter = New OleDbDataAdapter
        DBCommand = New OleDbCommand
        OpenDBConn()
        ' OleDb binds ? placeholders by position, so the "?" name given to AddWithValue has no
        ' effect.
        DBAdapter.SelectCommand = New OleDbCommand("Select * from Bill Where PayDate = ?", DBConn)
        ' The parameter is the picker's display Text string, not its DateTime Value, so matching
        ' depends on how the provider compares that text with PayDate.
        DBAdapter.SelectCommand.Parameters.AddWithValue("?", dtpSort.Text)
        DBAdapter.Fill(DBSet)
        lv.Items.Clear()
        If Not (DBSet Is Nothing) Then
            For Each DBRow In DBSet.Tables(0).Rows
                oItem = New ListViewItem
                oItem.Text = DBRow("BillType")
                osItem = New ListViewItem.ListViewSubItem
                osItem.Text = DBRow("PayDate") & ""
                oItem.SubItems.Add(osItem)
                osItem = New ListViewItem.ListViewSubItem
                osItem.Text = DBRow("PayAmt") & ""
                oItem.SubItems.Add(osItem)
                osItem = New ListViewItem.ListViewSubItem
                osItem.Text = DBRow("BillID") & ""
                oItem.SubItems.Add(osItem)
                osItem = New ListViewItem.ListViewSubItem
                osItem.Text = DBRow("LogBy") & ""
                oItem.SubItems.Add(osItem)
                lv.Items.Add(oItem)
            Next
        End If
        DBRow = Nothing
        DBSet.Dispose()
        DBAdapter.Dispose()
        CloseDBConn()
    End Sub

    Private Sub frmRepBill_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillList()
    End Sub

    Private Sub btnAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAll.Click
        FillList()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Disposing the form closes it.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Deletion is allowed only if TBUser has a row for the current user (from MDIMain.User) with
    ''' DelTra set to Yes.
    ''' </summary>
    Private Sub lv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv.DoubleClick
        Dim Answer As Integer
        DBSet = New DataSet
        DBAdapter = New OleDbDataAdapter
        DBSet.Clear()
        OpenDBConn()
        DBAdapter.SelectCommand = New OleDbCommand("Select * from TBUser where UserName = ? AND DelTra = Yes", DBConn)
        DBAdapter.SelectCommand.Parameters.AddWithValue("?", MDIMain.User.Text)
        DBAdapter.Fill(DBSet)
        If DBSet.Tables(0).Rows.Count > 0 Then
            Answer = MsgBox("Sure to delete this transaction?", vbYesNo)
            ' Answering No reloads the full list, which drops any date filter that was applied.
            If Answer = vbYes Then
                DeleteInfo()
            Else : FillList()
            End If
        Else
            ' Denied users get this message, and the shared objects are released before returning.
            MsgBox("Access to delete denied! Consult system administrator.", vbCritical)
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
        Dim BillID, BillType, PayDate, PayAmt As String
        ' BillID comes from subitem 3 because FillList adds it after BillType, PayDate and PayAmt.
        BillID = lv.SelectedItems(0).SubItems(3).Text
        BillType = lv.SelectedItems(0).SubItems(0).Text
        PayDate = lv.SelectedItems(0).SubItems(1).Text
        PayAmt = lv.SelectedItems(0).SubItems(2).Text
        OpenDBConn()
        ' Reuses the shared DBCommand and clears its parameters first, so no values remain from an
        ' earlier call.
        DBCommand.CommandText = "Delete  From Bill Where BillID = ?"
        DBCommand.Parameters.Clear()
        DBCommand.Parameters.AddWithValue("?", BillID)
        DBCommand.Connection = DBConn
        ' Deletes every Bill row with this BillID, then reloads the unfiltered list.
        DBCommand.ExecuteNonQuery()
        CloseDBConn()
        FillList()
        MsgBox("Information has been deleted.")
    End Sub

    Private Sub lv_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lv.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Opens the summary only when Bill has at least one row, so ShowTotal never sums an empty
    ''' table.
    ''' </summary>
    Private Sub btnSum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSum.Click
        DBSet = New DataSet
        DBAdapter = New OleDbDataAdapter
        DBSet.Clear()
        OpenDBConn()
        DBAdapter.SelectCommand = New OleDbCommand("Select * from Bill", DBConn)
        DBAdapter.Fill(DBSet)
        If DBSet.Tables(0).Rows.Count > 0 Then
            ShowTotal()
            frmRepSum.lblHead.Text = "BILLING REPORT SUMMARY"
            frmRepSum.ShowDialog()
        Else
            MsgBox("No record found on " & dtpSort.Text, vbInformation)
            DBAdapter.Dispose()
            DBSet.Dispose()
            DBConn.Close()
            Exit Sub
        End If
        DBAdapter.Dispose()
        DBSet.Dispose()
        DBConn.Close()
    End Sub

    ''' <summary>
    ''' Sum(PayAmt) returns a single row, so the loop writes the total to frmRepSum.lblSum1 once.
    ''' </summary>
    Private Sub ShowTotal()
        Try
            OpenDBConn()
            DBCommand = New OleDbCommand("Select Sum (PayAmt) From Bill", DBConn)
            DBRead = DBCommand.ExecuteReader()
            Do While DBRead.Read()
                frmRepSum.lblSum1.Text = DBRead.Item(0)
            Loop
        Catch ex As Exception
            ' Err carries the number and description of the exception that was just caught. The
            ' reader and connection are closed before the early exit.
            MsgBox("Error No: " & Err.Number & vbNewLine & Err.Description, vbCritical)
            If DBRead IsNot Nothing Then DBRead.Close()
            CloseDBConn()
            Exit Sub
        End Try
        DBRead.Close()
        DBCommand.Dispose()
        CloseDBConn()
    End Sub

    ''' <summary>
    ''' Each change of the picker re-filters the list to the new date.
    ''' </summary>
    Private Sub dtpSort_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpSort.ValueChanged
        FillListByDate()
    End Sub
End Class
