Imports System.Data.OleDb

''' <summary>
''' Changes a user's password in TBUser through a fixed sequence of checks. The username must exist,
''' the old password must match that user's row, and the new password must equal its confirmation;
''' only then is the row updated. Each step talks to the database through the shared DBSet,
''' DBAdapter, DBCommand and DBConn objects, which are declared outside this class. Each query
''' method overwrites DBSet, so the click handler must read the row count straight after the call
''' that filled it.
''' </summary>
Public Class frmUserPwd

    Private Sub UpdateInfo()
        DBCommand = New OleDbCommand

        OpenDBConn()

        ' OleDb binds parameters by position, not by name, so they must be added in the same order
        ' as the question marks.
        DBCommand.CommandText = "Update TBUser Set Pwd = ? Where UserName = ?"
        DBCommand.Parameters.AddWithValue("@Pwd", txtPwdNew.Text)
        DBCommand.Parameters.AddWithValue("@UserName", txtUserName.Text)
        DBCommand.Connection = DBConn
        DBCommand.ExecuteNonQuery()

        CloseDBConn()
    End Sub

    Private Sub btnChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChange.Click
        OpenDBSetUser()

        ' Zero rows here means no TBUser row has the entered UserName.
        If DBSet.Tables(0).Rows.Count = 0 Then
            MsgBox("User Name not found")
            txtUserName.Focus()
        Else
            OpenDBSetPwdOld()
            ' DBSet now holds the result of the name-and-password query, replacing the username
            ' lookup.
            If DBSet.Tables(0).Rows.Count = 0 Then
                MsgBox("Old password not correct.")
                txtPwdOld.Focus()
            ElseIf txtPwdNew.Text <> TextBox1.Text Then
                MsgBox("New password and confirmation do not match.")
                TextBox1.Focus()
            Else
                UpdateInfo()
                MsgBox("Password successfully changed.")

                Me.Dispose()
            End If
        End If

    End Sub

    Private Sub OpenDBSetUser()
        DBSet = New DataSet

        DBAdapter = New OleDbDataAdapter
        DBSet.Clear()

        OpenDBConn()

        DBAdapter.SelectCommand = New OleDbCommand("Select UserName from TBUser where UserName = ?", DBConn)
        DBAdapter.SelectCommand.Parameters.AddWithValue("@UserName", txtUserName.Text)

        DBAdapter.Fill(DBSet)

        DBRow = Nothing

        DBAdapter.Dispose()
        DBSet.Dispose()
        DBConn.Close()
    End Sub

    Private Sub OpenDBSetPwdOld()
        DBSet = New DataSet

        DBAdapter = New OleDbDataAdapter
        DBSet.Clear()

        OpenDBConn()

        ' UserName must be added before Pwd to match the placeholder order.
        DBAdapter.SelectCommand = New OleDbCommand("Select Pwd from TBUser where UserName = ? AND Pwd = ?", DBConn)
        DBAdapter.SelectCommand.Parameters.AddWithValue("@UserName", txtUserName.Text)
        DBAdapter.SelectCommand.Parameters.AddWithValue("@Pwd", txtPwdOld.Text)
        DBAdapter.Fill(DBSet)

        DBRow = Nothing

        DBAdapter.Dispose()
        DBSet.Dispose()
        DBConn.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Dispose()
    End Sub
End Class
