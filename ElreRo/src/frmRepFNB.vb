' Shows the rows of the FNB table in the ListView lv and lets the user filter them by date, delete
' a row, or open a summary of totals. Every query goes through the shared DBSet, DBAdapter,
' DBCommand and DBConn objects, with OpenDBConn before use and CloseDBConn or DBConn.Close after.
' Loading the form and clicking All list every row, and changing dtpSort lists only rows for that
' date. Double-clicking a row first checks the current user's delete right in TBUser, then asks
' for confirmation before DeleteInfo runs. The Sum button writes the total of Air, Gula and Lain
' into frmRepSum before showing it.
Imports System.Data.OleDb

Public Class frmRepFNB
    Sub FillList()
        DBSet = New System.Data.DataSet
        DBAdapter = New System.Data.OleDb.OleDbDataAdapter
        DBCommand = New System.Data.OleDb.OleDbCommand
        OpenDBConn()
        DBAdapter.SelectCommand = New OleDbCommand("Select * from FNB", DBConn)
        DBAdapter.Fill(DBSet)
        lv.Items.Clear()
        Dim DataRow As DataRow
        ' DBSet was just assigned a new DataSet, so this test always passes, and an empty table
        ' leaves lv empty.
        If DBSet IsNot Nothing Then
            For Each DataRow In DBSet.Tables(0).Rows
                ' The order of sub-items matters because DeleteInfo reads them by index:
                ' SubItems(0) is the item text ToDate, then 1 Air, 2 Gula, 3 Lain, 4 AirID, 5
                ' LogBy.
                oItem = New ListViewItem
                oItem.Text = DataRow("ToDate")
                osItem = New ListViewItem.ListViewSubItem
                ' Appending "" turns a DBNull field into an empty string, so the cell shows blank
                ' instead of raising an error.
                osItem.Text = DataRow("Air") & ""
                oItem.SubItems.Add(osItem)
                osItem = New ListViewItem.ListViewSubItem
                osItem.Text = DataRow("Gula") & ""
                oItem.SubItems.Add(osItem)
                osItem = New ListViewItem.ListViewSubItem
                osItem.Text = DataRow("Lain") & ""
                oItem.SubItems.Add(osItem)
                osItem = New ListViewItem.ListViewSubItem
                osItem.Text = DataRow("AirID") & ""
                oItem.SubItems.Add(osItem)
                osItem = New ListViewItem.ListViewSubItem
                osItem.Text = DataRow("LogBy") & ""
                oItem.SubItems.Add(osItem)
                lv.Items.Add(oItem)
            Next
        End If
        DataRow = Nothing
        DBSet.Dispose()
        DBAdapter.Dispose()
        CloseDBConn()
    End Sub
    Sub FillListByDate()
        DBSet = New System.Data.DataSet
        DBAdapter = New System.Data.OleDb.OleDbDataAdapter
        DBCommand = New System.Data.OleDb.OleDbCommand
        OpenDBConn()
        ' OleDb binds "?" placeholders by position, so the parameter name passed below is not used
        ' to match it.
        DBAdapter.SelectCommand = New OleDbCommand("Select * from FNB Where ToDate = ?", DBConn)
        ' The picker's displayed text is compared to ToDate, so rows match only when the stored
        ' value equals that text as formatted.
        DBAdapter.SelectCommand.Parameters.AddWithValue("?", dtpSort.Text)
        DBAdapter.Fill(DBSet)
        lv.Items.Clear()
        Dim DataRow As DataRow
        If DBSet IsNot Nothing Then
            For Each DataRow In DBSet.Tables(0).Rows
                oItem = New ListViewItem
                oItem.Text = DataRow("ToDate")
                osItem = New ListViewItem.ListViewSubItem
                osItem.Text = DataRow("Air") & ""
                oItem.SubItems.Add(osItem)
                osItem = New ListViewItem.ListViewSubItem
                osItem.Text = DataRow("Gula") & ""
                oItem.SubItems.Add(osItem)
                osItem = New ListViewItem.ListViewSubItem
                osItem.Text = DataRow("Lain") & ""
                oItem.SubItems.Add(osItem)
                osItem = New ListViewItem.ListViewSubItem
                osItem.Text = DataRow("AirID") & ""
                oItem.SubItems.Add(osItem)
                osItem = New ListViewItem.ListViewSubItem
                osItem.Text = DataRow("LogBy") & ""
                oItem.SubItems.Add(osItem)
                lv.Items.Add(oItem)
            Next
        End If
        DataRow = Nothing
        DBSet.Dispose()
        DBAdapter.Dispose()
        CloseDBConn()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Disposing the form closes it and releases its controls.
        Me.Dispose()
    End Sub

    Private Sub frmRepFNB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call FillList()
    End Sub

    Private Sub btnAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAll.Click
        Call FillList()
    End Sub

    Private Sub lv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv.DoubleClick
        DBSet = New System.Data.DataSet
        DBAdapter = New System.Data.OleDb.OleDbDataAdapter
        DBSet.Clear()
        OpenDBConn()
        ' A row comes back only when the logged-in user has DelTra set to Yes, and any returned
        ' row grants delete rights.
        DBAdapter.SelectCommand = New OleDbCommand("Select * from TBUser where UserName = ? AND DelTra = Yes", DBConn)
        DBAdapter.SelectCommand.Parameters.AddWithValue("?", MDIMain.User.Text)
        DBAdapter.Fill(DBSet)

        If DBSet.Tables(0).Rows.Count > 0 Then
            Dim g As Integer = MsgBox("Sure to delete this transaction?", vbYesNo)
            If g = vbYes Then
                DeleteInfo()
            Else
                ' Declining reloads all rows, which drops any date filter currently applied.
                Call FillList()
            End If
        Else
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
        Dim AirID, ToDate As String
        Dim Air, Gula, Lain, LogBy As String
        ' The delete uses AirID alone, so every FNB row with that AirID is removed.
        AirID = lv.SelectedItems(0).SubItems(4).Text
        ToDate = lv.SelectedItems(0).SubItems(0).Text
        Air = lv.SelectedItems(0).SubItems(1).Text
        Gula = lv.SelectedItems(0).SubItems(2).Text
        Lain = lv.SelectedItems(0).SubItems(3).Text
        LogBy = lv.SelectedItems(0).SubItems(5).Text
        OpenDBConn()
        DBCommand.CommandText = "Delete * From FNB Where AirID = ?"
        ' DBCommand is reused, so old parameters are cleared to keep the single "?" bound to this
        ' AirID.
        DBCommand.Parameters.Clear()
        DBCommand.Parameters.AddWithValue("?", AirID)
        DBCommand.Connection = DBConn
        DBCommand.ExecuteNonQuery()
        CloseDBConn()
        ' The list is reloaded unfiltered so the deleted row disappears.
        FillList()
        MsgBox("Information has been deleted.")
    End Sub

    Private Sub lv_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lv.SelectedIndexChanged

    End Sub

    Private Sub btnSum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSum.Click
        DBSet = New System.Data.DataSet
        DBAdapter = New System.Data.OleDb.OleDbDataAdapter
        DBSet.Clear()
        OpenDBConn()
        DBAdapter.SelectCommand = New OleDbCommand("Select * from FNB", DBConn)
        DBAdapter.Fill(DBSet)

        ' The summary opens only when FNB has at least one row, and the check covers the whole
        ' table rather than the selected date.
        If DBSet.Tables(0).Rows.Count > 0 Then
            Call ShowTotal()
            frmRepSum.lblHead.Text = "F&&B REPORT SUMMARY"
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

    Private Sub ShowTotal()
        Try
            OpenDBConn()
            ' Each column is summed separately and the three sums are added. For example, Air 10,
            ' Gula 5 and Lain 3 give 18. If any column sums to NULL, the whole result is NULL and
            ' the label shows blank.
            DBCommand = New System.Data.OleDb.OleDbCommand("Select SUM (Air) + SUM (Gula) + SUM (Lain)  From FNB", DBConn)
            DBRead = DBCommand.ExecuteReader()
            ' The aggregate returns a single row, so this loop sets the label once.
            While DBRead.Read()
                frmRepSum.lblSum1.Text = DBRead.Item(0) & ""
            End While
        Catch ex As Exception
            ' The VB Err object carries the number and message of the caught exception.
            MsgBox("Error No: " & Err.Number & vbNewLine & Err.Description, vbCritical)
            If DBRead IsNot Nothing Then DBRead.Close()
            CloseDBConn()
            Exit Sub
        End Try
        DBRead.Close()
        DBCommand.Dispose()
        CloseDBConn()
    End Sub

    Private Sub dtpSort_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpSort.ValueChanged
        ' Every change of the picker queries the database again for that date.
        Call FillListByDate()
    End Sub
End Class
