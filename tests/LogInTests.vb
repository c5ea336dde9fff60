Imports ElreRo.My

Public Class LogInTests
    Implements IDisposable

    Public Sub New()
        Db.Fresh()
        MyProject.Forms.MDIMain.User.Text = ""
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' A shown main window is logged in as the seed user, as App.Main left it.
        If MyProject.Forms.MDIMain.Visible Then MyProject.Forms.MDIMain.User.Text = "admin"
    End Sub

    <Fact>
    Public Sub RightPasswordShowsTheUserInTheStatusBar()
        Dim frm = MyProject.Forms.frmLogIn
        frm.Show()
        Assert.Contains("admin", frm.cboUserName.Items.Cast(Of Object).Select(Function(o) CStr(o)))
        frm.cboUserName.Text = "admin"
        frm.txtPwd.Text = "admin"
        frm.OK.PerformClick()
        Assert.Equal("admin", MyProject.Forms.MDIMain.User.Text)
        Assert.True(frm.IsDisposed)
    End Sub

    ''' <summary>
    ''' ElreRo started as the user starts it: its log-in's Cancel, answered Yes, ends the program.
    ''' </summary>
    <Fact>
    Public Sub CancelOnTheLogInEndsTheProgram()
        Using program = Process.Start(New ProcessStartInfo("mono", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ElreRo.exe")) With {
            .UseShellExecute = False, .RedirectStandardError = True})
            For Each button In {"Cancel", "Yes"}
                Using click = Process.Start("xdotool", "search --sync --onlyvisible --name ^" & button & "$ mousemove --window %1 5 5 click 1")
                    Assert.True(click.WaitForExit(20000), button & " was not shown")
                End Using
            Next
            Assert.True(program.WaitForExit(20000), "ElreRo did not end")
            Assert.DoesNotContain("Exception", program.StandardError.ReadToEnd())
            Assert.Equal(0, program.ExitCode)
        End Using
    End Sub

    <Fact>
    Public Sub WrongPasswordIsDenied()
        Dim frm = MyProject.Forms.frmLogIn
        frm.Show()
        frm.cboUserName.Text = "admin"
        frm.txtPwd.Text = "wrong"
        Using answers As New Dialogs
            frm.OK.PerformClick()
            Assert.Equal({"Access denied!!!"}, answers.Messages)
        End Using
        Assert.Equal("", MyProject.Forms.MDIMain.User.Text)
        frm.Dispose()
    End Sub

    <Theory>
    <InlineData("nobody", "admin", "new", "new", "User Name not found", "admin")>
    <InlineData("admin", "wrong", "new", "new", "Old password not correct.", "admin")>
    <InlineData("admin", "admin", "new", "other", "New password and confirmation do not match.", "admin")>
    <InlineData("admin", "admin", "new", "new", "Password successfully changed.", "new")>
    Public Sub ChangePasswordRefusesWhatDoesNotMatchAndStoresTheRest(ByVal userName As String, ByVal oldPwd As String, ByVal newPwd As String, ByVal confirm As String, ByVal message As String, ByVal stored As String)
        Dim frm = MyProject.Forms.frmLogIn
        frm.Show()
        frm.cboUserName.Text = userName
        Using answers As New Dialogs
            answers.On("frmUserPwd", Sub(f)
                                          Dim pwd = DirectCast(f, ElreRo.frmUserPwd)
                                          Assert.Equal(userName, pwd.txtUserName.Text)
                                          pwd.txtPwdOld.Text = oldPwd
                                          pwd.txtPwdNew.Text = newPwd
                                          pwd.TextBox1.Text = confirm
                                          pwd.btnChange.PerformClick()
                                          pwd.Close()
                                      End Sub)
            frm.btnChange.PerformClick()
            Assert.Equal({message}, answers.Messages)
        End Using
        Assert.Equal(stored, Db.Scalar("Select Pwd From TBUser Where UserName = 'admin'"))
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub ResetDataEmptiesTheSalesTables()
        Dim tables = {"Internet", "Photostat", "Printing", "Others", "FNB", "Bill", "BillType", "Collection"}
        Db.Query("Insert Into Internet (IntID) Values ('a'); Insert Into Photostat (Amt) Values ('1'); Insert Into Printing (Charge) Values ('1');" &
                 "Insert Into Others (Charge) Values ('1'); Insert Into FNB (Air) Values ('1'); Insert Into Bill (PayAmt) Values ('1');" &
                 "Insert Into BillType (BillType) Values ('a'); Insert Into Collection (ColAmt) Values ('1')")
        Using answers As New Dialogs
            answers.Answer = DialogResult.No
            App.Main().mnuReset.PerformClick()
            Assert.All(tables, Sub(t) Assert.Equal(1L, Db.Scalar("Select Count(*) From " & t)))
            answers.Answer = DialogResult.Yes
            App.Main().mnuReset.PerformClick()
        End Using
        Assert.All(tables, Sub(t) Assert.Equal(0L, Db.Scalar("Select Count(*) From " & t)))
        Assert.Equal(20L, Db.Scalar("Select Count(*) From IPAdd"))
    End Sub
End Class
