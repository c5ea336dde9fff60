' Shows the Printing table in the list view lv, one record per item, with ToDate as the item text
' and NoCopy, Charge, PRID and LogBy as sub-items. The user can narrow the list to one date,
' delete a record, or see a total of the charges. FillList and FillListByDate share one fill loop
' and differ only in their query. Every handler recreates the shared DBSet and DBAdapter before
' using DBConn. Deleting first checks permissions against TBUser; DeleteInfo then removes the
' record by PRID and reloads the full list.
Imports System
Imports System.Math
Imports System.Data
Imports System.Data.OleDb
Public Class frmRepPrinting

    ''' <summary>
    ''' Reloads every Printing record into lv, clearing existing items first so repeated calls do
    ''' not duplicate entries.
    ''' </summary>
    Sub FillList()
        Dim Rs As DataRow
        DBSet = New DataSet
        DBAdapter = New OleDb.OleDbDataAdapter
        DBCommand = New OleDb.OleDbCommand
        OpenDBConn()
        DBAdapter.SelectCommand = New OleDb.OleDbCommand("Select * from Printing", DBConn)
        DBAdapter.Fill(DBSet)
        lv.Items.Clear()
        If DBSet Is Nothing = False Then
            For Each Rs In DBSet.Tables(0).Rows
                oItem = New ListViewItem
                oItem.Text = Rs.Item("ToDate")
                osItem = New ListViewItem.ListViewSubItem
                ' Concatenating with an empty string turns a null field into blank text.
                osItem.Text = Rs.Item("NoCopy") & ""
                oItem.SubItems.Add(osItem)
                osItem = New ListViewItem.ListViewSubItem
                osItem.Text = Rs.Item("Charge") & ""
                oItem.SubItems.Add(osItem)
                osItem = New ListViewItem.ListViewSubItem
                ' PRID sits at sub-item index 3 because the item text counts as index 0, and
                ' DeleteInfo reads the key from that index.
                osItem.Text = Rs.Item("PRID") & ""
                oItem.SubItems.Add(osItem)
                osItem = New ListViewItem.ListViewSubItem
                osItem.Text = Rs.Item("LogBy") & ""
                oItem.SubItems.Add(osItem)
                lv.Items.Add(oItem)
            Next
        End If
        Rs = Nothing
        DBSet.Dispose()
        DBAdapter.Dispose()
        CloseDBConn()
    End Sub


    ''' <summary>
    ''' Runs the same fill as FillList but keeps only records whose ToDate equals the picker's
    ''' displayed text, so a match needs the stored value to line up with that text.
    ''' </summary>
    Sub FillListByDate()
        Dim Rs As DataRow
        DBSet = New DataSet
        DBAdapter = New OleDb.OleDbDataAdapter
        DBCommand = New OleDb.OleDbCommand
        OpenDBConn()

        DBAdapter.SelectCommand = New OleDb.OleDbCommand("Select * from Printing Where ToDate = ?", DBConn)
        ' OleDb binds ? placeholders by position, so the parameter name here is only a label.
        DBAdapter.SelectCommand.Parameters.AddWithValue("@ToDate", dtpSort.Text)
        DBAdapter.Fill(DBSet)
        lv.Items.Clear()
        If DBSet Is Nothing = False Then
            For Each Rs In DBSet.Tables(0).Rows
                oItem = New ListViewItem
                oItem.Text = Rs.Item("ToDate")
                osItem = New ListViewItem.ListViewSubItem
                osItem.Text = Rs.Item("NoCopy") & ""
                oItem.SubItems.Add(osItem)
                osItem = New ListViewItem.ListViewSubItem
                osItem.Text = Rs.Item("Charge") & ""
                oItem.SubItems.Add(osItem)
                osItem = New ListViewItem.ListViewSubItem
                osItem.Text = Rs.Item("PRID") & ""
                oItem.SubItems.Add(osItem)
                osItem = New ListViewItem.ListViewSubItem
                osItem.Text = Rs.Item("LogBy") & ""
                oItem.SubItems.Add(osItem)
                lv.Items.Add(oItem)
            Next
        End If
        Rs = Nothing
        DBSet.Dispose()
        DBAdapter.Dispose()
        CloseDBConn()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Dispose()
    End Sub

    Private Sub frmRepPrinting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillList()
    End Sub

    Private Sub btnClose_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Dispose()
    End Sub

    Private Sub btnAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAll.Click
        FillList()
    End Sub


    ''' <summary>
    ''' Deleting is allowed only when the current user shown in MDIMain.User has a TBUser row with
    ''' DelTra set; otherwise an error message is shown and nothing is deleted.
    ''' </summary>
    Private Sub lv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv.DoubleClick
        Dim AnsKey As Integer
        DBSet = New DataSet
        DBAdapter = New OleDb.OleDbDataAdapter
        DBSet.Clear()
        OpenDBConn()
        DBAdapter.SelectCommand = New OleDb.OleDbCommand("Select * from TBUser where UserName = ? AND DelTra = Yes", DBConn)
        DBAdapter.SelectCommand.Parameters.AddWithValue("@UserName", MDIMain.User.Text)
        DBAdapter.Fill(DBSet)
        If DBSet.Tables(0).Rows.Count > 0 Then
            AnsKey = MsgBox("Sure to delete this transaction?", MsgBoxStyle.YesNo)
            If AnsKey = vbYes Then
                DeleteInfo()
            Else
                ' Declining the prompt just reloads the full list.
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

    ''' <summary>
    ''' Reads all five columns of the first selected item, but only PRID is used to delete the
    ''' record.
    ''' </summary>
    Private Sub DeleteInfo()
        Dim PRID, ToDate, NoCopy, Charge, LogBy As String
        PRID = lv.SelectedItems(0).SubItems(3).Text
        ToDate = lv.SelectedItems(0).SubItems(0).Text
        NoCopy = lv.SelectedItems(0).SubItems(1).Text
        Charge = lv.SelectedItems(0).SubItems(2).Text
        LogBy = lv.SelectedItems(0).SubItems(4).Text
        OpenDBConn()
        DBCommand.CommandText = "Delete * From Printing Where PRID = ?"
        DBCommand.Parameters.Clear()
        DBCommand.Parameters.AddWithValue("@PRID", PRID)
        DBCommand.Connection = DBConn
        DBCommand.ExecuteNonQuery()
        CloseDBConn()
        ' Reloading from the table removes the deleted record from the list and also drops any
        ' date filter that was in effect.
        FillList()
        MsgBox("Information has been deleted.")
        Exit Sub
    End Sub

    Private Sub lv_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lv.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Checks that Printing has at least one record before totalling; an empty table shows a
    ''' message instead of the summary form.
    ''' </summary>
    Private Sub btnSum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSum.Click
        DBSet = New DataSet
        DBAdapter = New OleDb.OleDbDataAdapter
        DBSet.Clear()
        OpenDBConn()
        DBAdapter.SelectCommand = New OleDb.OleDbCommand("Select * from Printing", DBConn)
        DBAdapter.Fill(DBSet)
        If DBSet.Tables(0).Rows.Count > 0 Then
            ShowTotal()
            frmRepSum.lblHead.Text = "PRINTING REPORT SUMMARY"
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
    ''' The aggregate query returns a single row, so the loop sets lblSum1 once. On failure it shows
    ''' the error number and description and leaves lblSum1 unchanged. Finally still closes the
    ''' reader, the command and the connection.
    ''' </summary>
    Private Sub ShowTotal()
        Try
            OpenDBConn()
            DBCommand = New OleDb.OleDbCommand("Select Sum (Charge) From Printing", DBConn)
            DBRead = DBCommand.ExecuteReader

            While DBRead.Read
                frmRepSum.lblSum1.Text = DBRead.Item(0)
            End While
        Catch ex As Exception
            MsgBox("Error No: " & Err.Number & vbCrLf & Err.Description, MsgBoxStyle.Critical)
            Exit Sub
        Finally
            If DBRead IsNot Nothing Then DBRead.Close()
            DBCommand.Dispose()
            CloseDBConn()
        End Try
    End Sub

    ''' <summary>
    ''' Each change of the picker date queries the table again for that date.
    ''' </summary>
    Private Sub dtpSort_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpSort.ValueChanged
        FillListByDate()
    End Sub
End Class
