''' <summary>
''' Shows rows of the Collection table in the list view lv, either every row or only those whose
''' date matches the picker dtpSort, and lets a permitted user delete a row by double-clicking it.
''' Each query path builds a fresh DataSet and adapter in shared variables declared outside this
''' class (DBSet, DBAdapter, DBCommand, DBRow, DBRead), opens the shared connection with OpenDBConn
''' and closes it afterwards, so one query must finish before the next begins. A delete first checks
''' TBUser for the current user with DelTra set. DeleteInfo then removes the row by the ID shown in
''' the list and reloads every row. The sum button puts the column total on frmRepSum and shows it
''' as a dialog.
''' </summary>
Public Class frmRepCollection

    Private Sub frmRepCollection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillList()
    End Sub
    ''' <summary>
    ''' Loads every Collection row into lv as date, amount, ID and logged-by, in that column order.
    ''' DeleteInfo reads the ID by its position, so this order must be kept.
    ''' </summary>
    Private Sub FillList()

        DBSet = New DataSet
        DBAdapter = New OleDb.OleDbDataAdapter
        DBCommand = New OleDb.OleDbCommand
        OpenDBConn()

        DBAdapter.SelectCommand = New OleDb.OleDbCommand("Select * from Collection", DBConn)

        DBAdapter.Fill(DBSet)
        lv.Items.Clear()
        If Not DBSet Is Nothing Then
            For Each DBRow In DBSet.Tables(0).Rows
                oItem = New ListViewItem

                oItem.Text = DBRow("ColDate")

                osItem = New ListViewItem.ListViewSubItem
                ' Appending an empty string turns a DBNull field into empty text instead of
                ' raising a conversion error.
                osItem.Text = DBRow("ColAmt") & ""
                oItem.SubItems.Add(osItem)

                osItem = New ListViewItem.ListViewSubItem
                osItem.Text = DBRow("ColID") & ""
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
    ''' Fills lv the same way as FillList, but only with rows whose ColDate matches the picker.
    ''' </summary>
    Public Sub FillListByDate()

        DBSet = New DataSet
        DBAdapter = New OleDb.OleDbDataAdapter
        DBCommand = New OleDb.OleDbCommand
        OpenDBConn()

        ' OLE DB binds parameters by position to each "?", so the name "@ColDate" is only a label.
        DBAdapter.SelectCommand = New OleDb.OleDbCommand("Select * from Collection Where ColDate = ?", DBConn)
        ' The picker's displayed text is passed, so a row matches only if the database accepts
        ' that text as equal to the stored ColDate.
        DBAdapter.SelectCommand.Parameters.AddWithValue("@ColDate", Me.dtpSort.Text)
        DBAdapter.Fill(DBSet)
        lv.Items.Clear()
        If Not DBSet Is Nothing Then
            For Each DBRow In DBSet.Tables(0).Rows
                oItem = New ListViewItem

                oItem.Text = DBRow("ColDate")

                osItem = New ListViewItem.ListViewSubItem
                osItem.Text = DBRow("ColAmt") & ""
                oItem.SubItems.Add(osItem)

                osItem = New ListViewItem.ListViewSubItem
                osItem.Text = DBRow("ColID") & ""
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
    Private Sub btnGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FillListByDate()

    End Sub

    Private Sub btnAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAll.Click
        FillList()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Deletion is allowed only when TBUser holds a row for the logged-in user with DelTra set to
    ''' Yes. Otherwise a denial is shown and nothing changes.
    ''' </summary>
    Private Sub lv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv.DoubleClick
        Dim msgResult As Integer

        DBSet = New DataSet
        DBAdapter = New OleDb.OleDbDataAdapter
        DBSet.Clear()

        OpenDBConn()

        DBAdapter.SelectCommand = New OleDb.OleDbCommand("Select * from TBUser where UserName = ? AND DelTra = Yes", DBConn)
        DBAdapter.SelectCommand.Parameters.AddWithValue("@UserName", MDIMain.User.Text)
        DBAdapter.Fill(DBSet)

        If DBSet.Tables(0).Rows.Count > 0 Then
            msgResult = MsgBox("Sure to delete this transaction?", MsgBoxStyle.YesNo)
            If msgResult = MsgBoxResult.Yes Then
                DeleteInfo()
            Else
                ' Answering No reloads the full list, which drops any date filter in effect.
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
    ''' Deletes the selected transaction by its ColID, then reloads every row and confirms.
    ''' </summary>
    Private Sub DeleteInfo()

        Dim sValue As String
        Dim UCgroup As String
        Dim UcPackage As String
        Dim DisName As String

        ' SubItems(0) is the item's own text, the date, so index 2 holds the ColID that FillList
        ' added.
        sValue = lv.SelectedItems(0).SubItems(2).Text
        UcPackage = lv.SelectedItems(0).SubItems(0).Text
        UCgroup = lv.SelectedItems(0).SubItems(1).Text
        DisName = lv.SelectedItems(0).SubItems(3).Text
        OpenDBConn()
        DBCommand.CommandText = "Delete  From Collection Where ColID = ?"
        ' DBCommand is shared, so parameters left over from an earlier use are removed before the
        ' new one is bound.
        DBCommand.Parameters.Clear()
        DBCommand.Parameters.AddWithValue("@ColID", sValue)
        DBCommand.Connection = DBConn
        DBCommand.ExecuteNonQuery()
        CloseDBConn()

        FillList()

        MsgBox("Information has been deleted.", MsgBoxStyle.OkOnly)
    End Sub


    Private Sub lv_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lv.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Computes the total and opens the summary dialog only when the Collection table has at least
    ''' one row.
    ''' </summary>
    Private Sub btnSum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSum.Click
        DBSet = New DataSet
        DBAdapter = New OleDb.OleDbDataAdapter
        DBSet.Clear()

        OpenDBConn()

        DBAdapter.SelectCommand = New OleDb.OleDbCommand("Select * from Collection", DBConn)

        DBAdapter.Fill(DBSet)

        If DBSet.Tables(0).Rows.Count > 0 Then
            Call ShowTotal()
            frmRepSum.lblHead.Text = "COLLECTION REPORT SUMMARY"
            frmRepSum.ShowDialog()
        Else
            MsgBox("No record found on " & Me.dtpSort.Text, MsgBoxStyle.Information)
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
    ''' Runs SUM over ColAmt and writes the single result to lblSum1. With amounts 100 and 250 the
    ''' label shows 350.
    ''' </summary>
    Private Sub ShowTotal()
        Try

            OpenDBConn()
            DBCommand = New OleDb.OleDbCommand("Select Sum (ColAmt) From Collection", DBConn)
            DBRead = DBCommand.ExecuteReader

            While DBRead.Read
                frmRepSum.lblSum1.Text = DBRead(0)
            End While
        Catch ex As Exception
            ' On failure it shows the error number and text, closes the reader and connection, and
            ' returns before the normal cleanup.
            MsgBox("Error No: " & Err.Number & vbNewLine & Err.Description, MsgBoxStyle.Critical)
            If DBRead IsNot Nothing Then DBRead.Close()
            CloseDBConn()
            Exit Sub
        End Try
        DBRead.Close()
        DBCommand.Dispose()
        CloseDBConn()

    End Sub

    ''' <summary>
    ''' Each change of the picked date reloads the filtered list right away, so no button press is
    ''' needed.
    ''' </summary>
    Private Sub dtpSort_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpSort.ValueChanged
        FillListByDate()
    End Sub
End Class
