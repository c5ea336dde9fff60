Imports System.Data.OleDb
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.IO.File
Imports System.Drawing
Imports System.Data
Imports System.Data.DataTable
Imports System.Data.DataSet

Public Class frmLogIn

    Public FirstGradientColor As Color = Color.Black
    Public SecondGradientColor As Color = Color.Maroon

    Private Sub frmLogIn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadUser()
    End Sub

    Private Sub LoadUser()
        OpenDBConn()
        DBCommand = New OleDbCommand("SELECT * from TBUser", DBConn)
        DBRead = DBCommand.ExecuteReader
        cboUserName.Items.Clear()
        While DBRead.Read
            cboUserName.Items.Add(DBRead(1))
        End While
    End Sub

    Private Sub OK_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        CheckLogIn()
    End Sub

    Private Sub CheckLogIn()
        DBSet = New DataSet
        DBAdapter = New OleDbDataAdapter
        DBCommand = New OleDbCommand
        OpenDBConn()
        DBAdapter.SelectCommand = New OleDbCommand("Select * from TBUser Where UserName=? AND Pwd = ?", DBConn)
        DBAdapter.SelectCommand.Parameters.AddWithValue("@UserName", cboUserName.Text)
        DBAdapter.SelectCommand.Parameters.AddWithValue("@Pwd", txtPwd.Text)
        DBAdapter.Fill(DBSet)
        If DBSet.Tables(0).Rows.Count > 0 Then
            MDIMain.User.Text = cboUserName.Text
            Me.Dispose()
        ElseIf DBSet.Tables(0).Rows.Count = 0 Then
            MsgBox("Access denied!!!", MsgBoxStyle.Critical)
            txtPwd.Text = ""
            txtPwd.Focus()
            Exit Sub
        End If
        DBCommand.Dispose()
        CloseDBConn()
    End Sub

    Private Sub btnChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChange.Click
        frmUserPwd.txtUserName.Text = cboUserName.Text
        frmUserPwd.ShowDialog()
    End Sub

    Private Sub btnCancel_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Dim Msg As Integer
        Msg = MsgBox("Sure to exit?", MsgBoxStyle.YesNo)
        If Msg = MsgBoxResult.Yes Then
            Me.Dispose()
            Application.Exit()
        Else
            cboUserName.Focus()
        End If
    End Sub

    Private Sub PanelHead_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelHead.Paint
        Dim Panel1Rect As New Rectangle(0, 0, PanelHead.Width, PanelHead.Height)
        Dim Panel1Bsh As New LinearGradientBrush(Panel1Rect, FirstGradientColor, SecondGradientColor, 1.0F, False)
        e.Graphics.FillRectangle(Panel1Bsh, New Rectangle(1, 0, PanelHead.Width - 1, PanelHead.Height - 1))
        e.Dispose()
    End Sub

    Private Sub picClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picClose.Click
        Dim Msg As Integer
        Msg = MsgBox("Sure to exit?", MsgBoxStyle.YesNo)
        If Msg = MsgBoxResult.Yes Then
            Me.Dispose()
            Application.Exit()
        Else
            cboUserName.Focus()
        End If
    End Sub
End Class
