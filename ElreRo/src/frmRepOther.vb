''' <summary>
''' Lists rows of the Others table in the list view lv, either all rows or only those whose ToDate
''' matches the date picker's text, and lets an authorised user delete a row by double-clicking it.
''' Each loader builds a fresh shared DBSet and DBAdapter, opens the shared connection, adds one
''' list item per row with columns ToDate, ServiceName, Charge, OID and LogBy in that order, then
''' disposes and closes. Deletion first looks up the logged-in user in TBUser with DelTra set, asks
''' for confirmation, deletes by the OID column of the selected item, and reloads the full list. The
''' summary button totals Charge over all rows into frmRepSum before showing it as a modal dialog.
''' </summary>
Public Class frmRepOther

    Public Sub FillList()
        DBSet = New DataSet
        DBAdapter = New OleDb.OleDbDataAdapter
        DBCommand = New OleDb.OleDbCommand
        OpenDBConn()

        DBAdapter.SelectCommand = New OleDb.OleDbCommand("Select * from Others", DBConn)
        DBAdapter.Fill(DBSet)

        lv.Items.Clear()

        Dim DBRow As DataRow
        If Not DBSet Is Nothing Then
            ' Tables(0) is the single table the Select fills; the order sub-items are added in
            ' matters because DeleteInfo reads OID and LogBy back by position.
            For Each DBRow In DBSet.Tables(0).Rows
                oItem = New ListViewItem
                oItem.Text = DBRow.Item("ToDate")
                osItem = New ListViewItem.ListViewSubItem
                ' Appending "" turns a DBNull value into an empty string so the Text assignment
                ' gets a string.
                osItem.Text = DBRow.Item("ServiceName") & ""
                oItem.SubItems.Add(osItem)
                osItem = New ListViewItem.ListViewSubItem
                osItem.Text = DBRow.Item("Charge") & ""
                oItem.SubItems.Add(osItem)
                osItem = New ListViewItem.ListViewSubItem
                osItem.Text = DBRow.Item("OID") & ""
                oItem.SubItems.Add(osItem)
                osItem = New ListViewItem.ListViewSubItem
                osItem.Text = DBRow.Item("LogBy") & ""
                oItem.SubItems.Add(osItem)
                lv.Items.Add(oItem)
            Next
        End If
        DBRow = Nothing
        DBSet.Dispose()
        DBAdapter.Dispose()
        CloseDBConn()
    End Sub

    Public Sub FillListByDate()
        DBSet = New DataSet
        DBAdapter = New OleDb.OleDbDataAdapter
        DBCommand = New OleDb.OleDbCommand
        OpenDBConn()

        DBAdapter.SelectCommand = New OleDb.OleDbCommand("Select * from Others Where ToDate = ?", DBConn)
        ' OLE DB binds parameters by position, so "@ToDate" is only a label; the value is the
        ' picker's displayed text, so rows match only when their stored ToDate equals that text
        ' form.
        DBAdapter.SelectCommand.Parameters.AddWithValue("@ToDate", dtpSort.Text)
        DBAdapter.Fill(DBSet)

        lv.Items.Clear()

        Dim DBRow As DataRow
        If Not DBSet Is Nothing Then
            For Each DBRow In DBSet.Tables(0).Rows
                oItem = New ListViewItem
                oItem.Text = DBRow.Item("ToDate")
                osItem = New ListViewItem.ListViewSubItem
                osItem.Text = DBRow.Item("ServiceName") & ""
                oItem.SubItems.Add(osItem)
                osItem = New ListViewItem.ListViewSubItem
                osItem.Text = DBRow.Item("Charge") & ""
                oItem.SubItems.Add(osItem)
                osItem = New ListViewItem.ListViewSubItem
                osItem.Text = DBRow.Item("OID") & ""
                oItem.SubItems.Add(osItem)
                osItem = New ListViewItem.ListViewSubItem
                osItem.Text = DBRow.Item("LogBy") & ""
                oItem.SubItems.Add(osItem)
                lv.Items.Add(oItem)
            Next
        End If
        DBRow = Nothing
        DBSet.Dispose()
        DBAdapter.Dispose()
        CloseDBConn()
    End Sub

    Private Sub frmRepOther_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The form opens showing every row; filtering only happens once the picker changes.
        FillList()
    End Sub

    Private Sub btnClose_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Disposing the form releases it and its controls, which closes it.
        Dispose()
    End Sub

    Private Sub btnAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAll.Click
        FillList()
    End Sub

    Private Sub lv_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lv.DoubleClick
        Dim i As Integer
        DBSet = New DataSet
        DBAdapter = New OleDb.OleDbDataAdapter

        'Security Matrix
        DBSet.Clear()
        OpenDBConn()
        ' DelTra = Yes tests an Access Yes/No field, so a returned row means the user named in
        ' MDIMain.User holds delete rights.
        DBAdapter.SelectCommand = New OleDb.OleDbCommand("Select * from TBUser where UserName = ? AND DelTra = Yes", DBConn)
        DBAdapter.SelectCommand.Parameters.AddWithValue("@UserName", MDIMain.User.Text)
        DBAdapter.Fill(DBSet)
        ' Any matching row grants deletion; zero rows denies it and exits after releasing the
        ' adapter, data set and connection.
        If DBSet.Tables(0).Rows.Count > 0 Then
            i = MsgBox("Sure to delete this transaction?", MsgBoxStyle.YesNo)
            If i = vbYes Then
                DeleteInfo()
            Else
                Call FillList()
            End If
        Else
            MsgBox("Access to delete denied! Consult system administrator.", _
                   MsgBoxStyle.Critical)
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
        Dim str, str1, str2 As String

        ' SubItems(0) is the item's own text (ToDate), so OID sits at index 3 and LogBy at index
        ' 4, matching FillList's order; SelectedItems(0) requires an item to be selected.
        Dim CurOID As String = lv.SelectedItems(0).SubItems(3).Text
        str1 = lv.SelectedItems(0).SubItems(0).Text
        str2 = lv.SelectedItems(0).SubItems(1).Text
        str = lv.SelectedItems(0).SubItems(2).Text
        Dim LogBy As String = lv.SelectedItems(0).SubItems(4).Text
        OpenDBConn()
        ' Every row sharing this OID value is removed.
        DBCommand.CommandText = "Delete * From Others Where OID = ?"
        DBCommand.Parameters.Clear()
        DBCommand.Parameters.AddWithValue("@OID", CurOID)
        DBCommand.Connection = DBConn
        DBCommand.ExecuteNonQuery()
        CloseDBConn()
        ' The full list is reloaded after deleting, even if the view had been filtered by date.
        FillList()
        MsgBox("Information has been deleted.")
    End Sub

    Private Sub btnSum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSum.Click
        DBSet = New DataSet
        DBAdapter = New OleDb.OleDbDataAdapter
        'Security Matrix
        DBSet.Clear()
        OpenDBConn()
        DBAdapter.SelectCommand = New OleDb.OleDbCommand("Select * from Others", DBConn)
        DBAdapter.Fill(DBSet)
        ' Only when Others holds at least one row is the total computed and the summary dialog
        ' shown.
        If DBSet.Tables(0).Rows.Count > 0 Then
            ' ShowTotal must run before ShowDialog so lblSum1 is already set when the modal dialog
            ' opens.
            ShowTotal()
            frmRepSum.lblHead.Text = "OTHER SERVICES REPORT SUMMARY"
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

    Private Sub ShowTotal()
        Try
            OpenDBConn()
            ' Sum(Charge) yields one row with one column, so the loop body runs once; for example
            ' charges 50 and 25 put 75 in lblSum1.
            DBCommand = New OleDb.OleDbCommand("Select Sum (Charge) From Others", DBConn)
            DBRead = DBCommand.ExecuteReader
            While DBRead.Read
                frmRepSum.lblSum1.Text = DBRead.Item(0)
            End While
        Catch ex As Exception
            ' On failure the reader is closed only if one exists, the connection is closed, and
            ' the label is left unchanged.
            MsgBox("Error No: " & Err.Number & vbNewLine & Err.Description, _
                   MsgBoxStyle.Critical)
            If DBRead IsNot Nothing Then DBRead.Close()
            CloseDBConn()
            Exit Sub
        End Try
        DBRead.Close()
        DBCommand.Dispose()
        CloseDBConn()
    End Sub

    Private Sub dtpSort_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpSort.ValueChanged
        ' Every change of the picker reloads lv with just the rows for the newly chosen date.
        FillListByDate()
    End Sub

    Private Sub lv_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lv.SelectedIndexChanged

    End Sub
End Class
