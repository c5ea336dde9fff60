' Lists PC numbers with their IP addresses from the IPAdd table and lets the user change one
' address at a time. On load and after each save, the text of MDIMain.toolPack picks which loader
' fills the list view, each keeping rows whose PCNo is at or below a fixed cutoff. Editing runs in
' order: select a row, press Edit to copy it into the text boxes and lock the list, then Save to
' write the update, reload, and refresh the matching list on frmPCMonitor. Loaders and Save share
' the DBSet, DBAdapter, DBCommand and DBConn objects, opened and closed through OpenDBConn and
' CloseDBConn.
Imports System.Data.OleDb
Public Class frmIPAdd

    Private Sub frmIPAdd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' If toolPack holds none of the four values, no loader runs and the list stays empty.
        If MDIMain.toolPack.Text = "Home" Then
            LoadListHome()
        ElseIf MDIMain.toolPack.Text = "10Pack" Then
            LoadList10Pack()
        ElseIf MDIMain.toolPack.Text = "20Pack" Then
            LoadList20Pack()
        ElseIf MDIMain.toolPack.Text = "MC" Then
            LoadListMC()
        End If
        btnEdit.Enabled = False
        btnSave.Enabled = False

    End Sub

    Private Sub LoadList10Pack()
        DBSet = New DataSet
        DBAdapter = New OleDbDataAdapter
        ' Save reuses this DBCommand instance, so a loader must have run before Save is clicked.
        DBCommand = New OleDbCommand

        OpenDBConn()
        ' The cutoff compares text, not numbers: 'PC10' passes since '0' sorts before '1', while
        ' 'PC2' fails because '2' sorts after '1'.
        DBAdapter.SelectCommand = New OleDbCommand("Select * from IPAdd Where PCNo <= 'PC11'", DBConn)
        DBAdapter.Fill(DBSet)
        lv.Items.Clear()

        If Not DBSet Is Nothing Then
            Dim DR As DataRow

            For Each DR In DBSet.Tables(0).Rows
                oItem = New ListViewItem
                oItem.Text = DR.Item("PCNo")
                osItem = New ListViewItem.ListViewSubItem
                ' Appending "" turns a null IPAdd into an empty string instead of failing on
                ' DBNull.
                osItem.Text = DR.Item("IPAdd") & ""
                oItem.SubItems.Add(osItem)
                lv.Items.Add(oItem)
            Next

        End If
        DBSet.Dispose()
        DBAdapter.Dispose()
        CloseDBConn()
        ' Each reload leaves the form out of edit mode, with both buttons off and the text boxes
        ' cleared until a row is chosen again.
        btnEdit.Enabled = False
        btnSave.Enabled = False
        txtIPAdd.Enabled = False
        txtPCNo.Clear()
        txtIPAdd.Clear()
    End Sub
    Private Sub LoadListHome()
        DBSet = New DataSet
        DBAdapter = New OleDbDataAdapter
        DBCommand = New OleDbCommand

        OpenDBConn()
        ' Home mode keeps only rows up to 'PC05'.
        DBAdapter.SelectCommand = New OleDbCommand("Select * from IPAdd Where PCNo <= 'PC05'", DBConn)
        DBAdapter.Fill(DBSet)
        lv.Items.Clear()

        If Not DBSet Is Nothing Then
            Dim DR As DataRow

            For Each DR In DBSet.Tables(0).Rows
                oItem = New ListViewItem
                oItem.Text = DR.Item("PCNo")
                osItem = New ListViewItem.ListViewSubItem
                osItem.Text = DR.Item("IPAdd") & ""
                oItem.SubItems.Add(osItem)
                lv.Items.Add(oItem)
            Next

        End If
        DBSet.Dispose()
        DBAdapter.Dispose()
        CloseDBConn()
        btnEdit.Enabled = False
        btnSave.Enabled = False
        txtIPAdd.Enabled = False
        txtPCNo.Clear()
        txtIPAdd.Clear()
    End Sub

    Private Sub LoadList20Pack()
        DBSet = New DataSet
        DBAdapter = New OleDbDataAdapter
        DBCommand = New OleDbCommand

        OpenDBConn()
        DBAdapter.SelectCommand = New OleDbCommand("Select * from IPAdd Where PCNo <= 'PC21'", DBConn)
        DBAdapter.Fill(DBSet)
        lv.Items.Clear()

        If Not DBSet Is Nothing Then
            Dim DR As DataRow

            For Each DR In DBSet.Tables(0).Rows
                oItem = New ListViewItem
                oItem.Text = DR.Item("PCNo")
                osItem = New ListViewItem.ListViewSubItem
                osItem.Text = DR.Item("IPAdd") & ""
                oItem.SubItems.Add(osItem)
                lv.Items.Add(oItem)
            Next

        End If
        DBSet.Dispose()
        DBAdapter.Dispose()
        CloseDBConn()
        btnEdit.Enabled = False
        btnSave.Enabled = False
        txtIPAdd.Enabled = False
        txtPCNo.Clear()
        txtIPAdd.Clear()
    End Sub

    Private Sub LoadListMC()
        DBSet = New DataSet
        DBAdapter = New OleDbDataAdapter
        DBCommand = New OleDbCommand

        OpenDBConn()
        ' MC uses the same 'PC11' cutoff as 10Pack, so both modes list the same rows.
        DBAdapter.SelectCommand = New OleDbCommand("Select * from IPAdd Where PCNo <= 'PC11'", DBConn)
        DBAdapter.Fill(DBSet)
        lv.Items.Clear()

        If Not DBSet Is Nothing Then
            Dim DR As DataRow

            For Each DR In DBSet.Tables(0).Rows
                oItem = New ListViewItem
                oItem.Text = DR.Item("PCNo")
                osItem = New ListViewItem.ListViewSubItem
                osItem.Text = DR.Item("IPAdd") & ""
                oItem.SubItems.Add(osItem)
                lv.Items.Add(oItem)
            Next

        End If
        DBSet.Dispose()
        DBAdapter.Dispose()
        CloseDBConn()
        btnEdit.Enabled = False
        btnSave.Enabled = False
        txtIPAdd.Enabled = False
        txtPCNo.Clear()
        txtIPAdd.Clear()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Dispose()
    End Sub

    Private Sub lv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv.DoubleClick

    End Sub

    Private Sub lv_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lv.SelectedIndexChanged
        ' Any selection change, including losing the selection, enables Edit, which is why
        ' btnEdit_Click checks the count.
        btnEdit.Enabled = True
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        If lv.SelectedItems.Count = 0 Then
            MsgBox("Select")
            Exit Sub
        Else
            txtIPAdd.Enabled = True
            ' SubItems(0) is the item's own text (PCNo); SubItems(1) is the IP address the loader
            ' added.
            txtPCNo.Text = lv.SelectedItems.Item(0).SubItems.Item(0).Text
            txtIPAdd.Text = lv.SelectedItems.Item(0).SubItems.Item(1).Text

        End If

        btnEdit.Enabled = False
        btnSave.Enabled = True
        ' Locking the list keeps txtPCNo matched to the row being edited until Save unlocks it.
        lv.Enabled = False
        txtIPAdd.Focus()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        OpenDBConn()
        DBCommand.CommandText = "Update IPAdd Set IPAdd = ? Where PCNo = ?"
        ' Clearing is needed because DBCommand is reused; OLE DB binds ? placeholders by position,
        ' so IPAdd must be added before PCNo whatever the names say.
        DBCommand.Parameters.Clear()
        DBCommand.Parameters.AddWithValue("@IPAdd", txtIPAdd.Text)
        DBCommand.Parameters.AddWithValue("@PCNo", txtPCNo.Text)
        DBCommand.Connection = DBConn
        DBCommand.ExecuteNonQuery()
        CloseDBConn()

        ' Each branch reloads this form and calls the frmPCMonitor loader for the same mode, so
        ' both forms show the new address.
        If MDIMain.toolPack.Text = "Home" Then
            LoadListHome()
            frmPCMonitor.LoadListHome()
        ElseIf MDIMain.toolPack.Text = "10Pack" Then
            LoadList10Pack()
            frmPCMonitor.LoadList()
        ElseIf MDIMain.toolPack.Text = "20Pack" Then
            LoadList20Pack()
            frmPCMonitor.LoadList20()
        ElseIf MDIMain.toolPack.Text = "MC" Then
            LoadListMC()
            frmPCMonitor.LoadListMC()
        End If


        txtIPAdd.Enabled = False
        ' The loaders never touch lv.Enabled, so the list locked by Edit is released here.
        lv.Enabled = True


    End Sub
End Class
