' Shows rows from the Photostat table in the list view lv, either all of them or only those whose
' ToDate matches the date picker's text, and lets a permitted user delete a row or open a summary
' of the Amt total. Every method reuses shared connection and data objects (DBConn, DBSet,
' DBAdapter, DBCommand, DBRead, oItem, osItem) that the class assigns but does not declare, so
' each one opens the connection before it queries and closes it afterwards. FillList also creates
' DBCommand, which DeleteInfo later reuses.
Imports System.Data.OleDb
Public Class frmRepPhotostat
    ''' <summary>
    ''' Rebuilds lv from scratch. Each row becomes one item whose text is ToDate, followed by
    ''' sub-items CountStart, CountEnd, NoCopy, PHID, Amt and LogBy, in that order. DeleteInfo
    ''' depends on this column order.
    ''' </summary>
    Sub FillList()
        Dim DBRow As DataRow
        DBSet = New DataSet
        DBAdapter = New OleDbDataAdapter
        DBCommand = New OleDbCommand
        OpenDBConn()
        With DBAdapter
            .SelectCommand = New OleDbCommand("Select * from Photostat", DBConn)
            .Fill(DBSet)
        End With
        lv.Items.Clear()
        If Not DBSet Is Nothing Then
            For Each DBRow In DBSet.Tables(0).Rows
                oItem = New ListViewItem
                oItem.Text = DBRow("ToDate")
                osItem = New ListViewItem.ListViewSubItem
                osItem.Text = CStr(DBRow("CountStart") & "")
                oItem.SubItems.Add(osItem)
                osItem = New ListViewItem.ListViewSubItem
                osItem.Text = CStr(DBRow("CountEnd") & "")
                oItem.SubItems.Add(osItem)
                osItem = New ListViewItem.ListViewSubItem
                osItem.Text = CStr(DBRow("NoCopy") & "")
                oItem.SubItems.Add(osItem)
                osItem = New ListViewItem.ListViewSubItem
                osItem.Text = CStr(DBRow("PHID") & "")
                oItem.SubItems.Add(osItem)
                osItem = New ListViewItem.ListViewSubItem
                osItem.Text = CStr(DBRow("Amt") & "")
                oItem.SubItems.Add(osItem)
                osItem = New ListViewItem.ListViewSubItem
                osItem.Text = CStr(DBRow("LogBy") & "")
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
    ''' Same layout as FillList, but filtered on ToDate. The picker's display text is passed as the
    ''' parameter, so a row matches only when its stored ToDate equals that text.
    ''' </summary>
    Sub FillListByDate()
        Dim DBRow As DataRow
        DBSet = New DataSet
        DBAdapter = New OleDbDataAdapter
        DBCommand = New OleDbCommand
        OpenDBConn()
        With DBAdapter
            .SelectCommand = New OleDbCommand("Select * from Photostat Where ToDate = ?", DBConn)
            .SelectCommand.Parameters.AddWithValue("@ToDate", dtpSort.Text)
            .Fill(DBSet)
        End With
        lv.Items.Clear()
        If Not DBSet Is Nothing Then
            For Each DBRow In DBSet.Tables(0).Rows
                oItem = New ListViewItem
                oItem.Text = DBRow("ToDate")
                osItem = New ListViewItem.ListViewSubItem
                osItem.Text = CStr(DBRow("CountStart") & "")
                oItem.SubItems.Add(osItem)
                osItem = New ListViewItem.ListViewSubItem
                osItem.Text = CStr(DBRow("CountEnd") & "")
                oItem.SubItems.Add(osItem)
                osItem = New ListViewItem.ListViewSubItem
                osItem.Text = CStr(DBRow("NoCopy") & "")
                oItem.SubItems.Add(osItem)
                osItem = New ListViewItem.ListViewSubItem
                osItem.Text = CStr(DBRow("PHID") & "")
                oItem.SubItems.Add(osItem)
                osItem = New ListViewItem.ListViewSubItem
                osItem.Text = CStr(DBRow("Amt") & "")
                oItem.SubItems.Add(osItem)
                osItem = New ListViewItem.ListViewSubItem
                osItem.Text = CStr(DBRow("LogBy") & "")
                oItem.SubItems.Add(osItem)
                lv.Items.Add(oItem)
            Next
        End If
        DBRow = Nothing
        DBSet.Dispose()
        DBAdapter.Dispose()
        CloseDBConn()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Dispose()
    End Sub

    Private Sub frmRepPhotostat_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillList()
    End Sub

    Private Sub btnAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAll.Click
        FillList()
    End Sub

    Private Sub btnClose_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Expects a selected item. SubItems(0) is the item's own text (ToDate), so PHID sits at index
    ''' 4. Only PHID is used in the delete.
    ''' </summary>
    Private Sub DeleteInfo()
        Dim PhID, MeterStart, MeterEnd, NoCopy, Amt, LogBy, LogUser As String
        PhID = lv.SelectedItems(0).SubItems(4).Text
        MeterEnd = lv.SelectedItems(0).SubItems(0).Text
        MeterStart = lv.SelectedItems(0).SubItems(1).Text
        NoCopy = lv.SelectedItems(0).SubItems(2).Text
        Amt = lv.SelectedItems(0).SubItems(3).Text
        LogBy = lv.SelectedItems(0).SubItems(5).Text
        LogUser = lv.SelectedItems(0).SubItems(6).Text
        OpenDBConn()
        DBCommand.CommandText = "Delete * From Photostat Where PHID = ?"
        ' DBCommand is shared, so parameters from earlier use are cleared first. Otherwise the
        ' positional ? would bind to a stale value.
        DBCommand.Parameters.Clear()
        DBCommand.Parameters.AddWithValue("@PHID", PhID)
        DBCommand.Connection = DBConn
        DBCommand.ExecuteNonQuery()
        CloseDBConn()
        ' Reloads the full list, so the deleted row disappears even if a date filter was showing.
        FillList()
        MsgBox("Information has been deleted.")
    End Sub

    ''' <summary>
    ''' The delete is allowed only if TBUser has a row for the logged-in user name with DelTra set
    ''' to Yes. The user must then confirm with Yes; answering No just reloads the full list.
    ''' </summary>
    Private Sub lv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv.DoubleClick
        Dim intReturn As Integer
        DBSet = New DataSet
        DBAdapter = New OleDbDataAdapter
        DBSet.Clear()
        OpenDBConn()
        With DBAdapter
            .SelectCommand = New OleDbCommand("Select * from TBUser where UserName = ? AND DelTra = Yes", DBConn)
            .SelectCommand.Parameters.AddWithValue("@UserName", MDIMain.User.Text)
            .Fill(DBSet)
        End With
        ' An empty result means the user lacks the DelTra right, so the method refuses and
        ' releases the adapter, data set and connection before leaving.
        If DBSet.Tables(0).Rows.Count > 0 Then
            intReturn = MsgBox("Sure to delete this transaction?", MsgBoxStyle.YesNo)
            If intReturn = vbYes Then
                DeleteInfo()
            Else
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

    Private Sub lv_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lv.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Reads all Photostat rows only to check that at least one exists. ShowTotal then fills
    ''' frmRepSum with the sum, the heading is set, and the summary form is shown modally.
    ''' </summary>
    Private Sub btnSum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSum.Click
        DBSet = New DataSet
        DBAdapter = New OleDbDataAdapter
        DBSet.Clear()
        OpenDBConn()
        With DBAdapter
            .SelectCommand = New OleDbCommand("Select * from Photostat", DBConn)
            .Fill(DBSet)
        End With
        If DBSet.Tables(0).Rows.Count > 0 Then
            ShowTotal()
            frmRepSum.lblHead.Text = "PHOTOSTAT REPORT SUMMARY"
            frmRepSum.ShowDialog()
        Else
            MsgBox("No record found on " & dtpSort.Text, MsgBoxStyle.Information)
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
    ''' Sums Amt across the whole table, ignoring the date picker, and writes it to
    ''' frmRepSum.lblSum1. The aggregate returns a single row, so the loop assigns the label once.
    ''' </summary>
    Private Sub ShowTotal()
        Try
            OpenDBConn()
            DBCommand = New OleDbCommand("Select Sum (Amt) From Photostat", DBConn)
            DBRead = DBCommand.ExecuteReader
            While DBRead.Read
                frmRepSum.lblSum1.Text = DBRead.Item(0)
            End While
        Catch ex As Exception
            MsgBox("Error No: " & Err.Number & vbCrLf & Err.Description, MsgBoxStyle.Critical)
            If Not DBRead Is Nothing Then DBRead.Close()
            If Not DBCommand Is Nothing Then DBCommand.Dispose()
            CloseDBConn()
            Exit Sub
        End Try
        DBRead.Close()
        DBCommand.Dispose()
        CloseDBConn()
    End Sub

    ''' <summary>
    ''' Each change of the picked date reruns the filtered query, replacing whatever the list showed
    ''' before.
    ''' </summary>
    Private Sub dtpSort_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpSort.ValueChanged
        FillListByDate()
    End Sub
End Class
