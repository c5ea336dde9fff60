Imports ElreRo.My

Public Class ReportTests

    Private Shared ReadOnly Today As String = Date.Today.ToShortDateString()
    Private Shared ReadOnly Yesterday As String = Date.Today.AddDays(-1).ToShortDateString()

    ''' <summary>
    ''' Two rows in each sales table, one of today and one of yesterday, with amounts as the forms
    ''' write them.
    ''' </summary>
    Public Sub New()
        Db.Fresh()
        Dim Amount = Function(n As Integer) "'" & FormatCurrency(n) & "'"
        Db.Query("Insert Into TBUser (UserName, Pwd, DelTra) Values ('clerk', 'clerk', 0);" &
                 String.Concat({Today, Yesterday}.Select(Function(d, i) String.Format(
                 "Insert Into Internet (IntID, PCNo, ToDate, Charge, Paid, Status) Values ('id{1}', 'PC-0{1}', '{0}', {2}, {3}, 'Vacant');" &
                 "Insert Into Bill (BillType, PayDate, PayAmt) Values ('Power', '{0}', {2});" &
                 "Insert Into Collection (ColDate, ColAmt) Values ('{0}', {2});" &
                 "Insert Into FNB (ToDate, Air, Gula, Lain) Values ('{0}', {2}, {3}, {2});" &
                 "Insert Into Others (ToDate, ServiceName, Charge) Values ('{0}', 'Scan', {2});" &
                 "Insert Into Photostat (ToDate, NoCopy, Amt) Values ('{0}', '4', {2});" &
                 "Insert Into Printing (ToDate, NoCopy, Charge) Values ('{0}', '4', {2});",
                 d, i + 1, Amount(i + 2), Amount(10 * (i + 1))))))
    End Sub

    ''' <summary>
    ''' Opens the list from Reports as the main window does and hands it to the check.
    ''' </summary>
    Private Shared Sub OpenList(ByVal radio As String, ByVal list As String, ByVal check As Action(Of Form, Dialogs))
        Using answers As New Dialogs
            answers.On("frmReportSummary", Sub(f)
                                               DirectCast(Part(f, radio), RadioButton).Checked = True
                                               DirectCast(Part(f, "btnOK"), Button).PerformClick()
                                               f.Dispose()
                                           End Sub)
            answers.On(list, Sub(f)
                                 check(f, answers)
                                 f.Dispose()
                             End Sub)
            App.Main().mnuReports.PerformClick()
        End Using
    End Sub

    Private Shared Function Rows(ByVal f As Form) As Integer
        Return DirectCast(Part(f, "lv"), ListView).Items.Count
    End Function

    Private Shared Sub DoubleClickFirst(ByVal f As Form)
        Dim lv = DirectCast(Part(f, "lv"), ListView)
        lv.Items(0).Selected = True
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lv, {EventArgs.Empty})
    End Sub

    <Theory>
    <InlineData("radBill", "frmRepBill", "Bill", "5")>
    <InlineData("radCollection", "frmRepCollection", "Collection", "5")>
    <InlineData("radFNB", "frmRepFNB", "FNB", "40")>
    <InlineData("radOther", "frmRepOther", "Others", "5")>
    <InlineData("radPhotostat", "frmRepPhotostat", "Photostat", "5")>
    <InlineData("radPrinting", "frmRepPrinting", "Printing", "5")>
    Public Sub ListShowsAllOrADaysRowsTotalsAndDeletesOnlyForAUserWhoMay(ByVal radio As String, ByVal list As String, ByVal table As String, ByVal total As String)
        Dim main = App.Main()
        OpenList(radio, list, Sub(f, answers)
                                  Assert.Equal(2, Rows(f))
                                  DirectCast(Part(f, "dtpSort"), DateTimePicker).Value = Date.Today.AddDays(-1)
                                  Assert.Equal(1, Rows(f))
                                  DirectCast(Part(f, "btnAll"), Button).PerformClick()
                                  Assert.Equal(2, Rows(f))
                                  Dim sum As String = Nothing
                                  answers.On("frmRepSum", Sub(s)
                                                              sum = DirectCast(s, ElreRo.frmRepSum).lblSum1.Text
                                                              s.Close()
                                                          End Sub)
                                  DirectCast(Part(f, "btnSum"), Button).PerformClick()
                                  Assert.Equal(total, sum)
                                  main.User.Text = "clerk"
                                  DoubleClickFirst(f)
                                  Assert.Equal(2, Rows(f))
                                  main.User.Text = "admin"
                                  DoubleClickFirst(f)
                                  Assert.Equal(1, Rows(f))
                                  Assert.Equal({"Access to delete denied! Consult system administrator.", "Sure to delete this transaction?", "Information has been deleted."}, answers.Messages)
                              End Sub)
        Assert.Equal(1L, Db.Scalar("Select Count(*) From " & table))
    End Sub

    <Fact>
    Public Sub InternetListSumsChargeAndPaidOfTheDayAndOfAll()
        Dim main = App.Main()
        OpenList("radInternet", "frmRepInternet", Sub(f, answers)
                                                      Dim frm = DirectCast(f, ElreRo.frmRepInternet)
                                                      Assert.Equal(2, Rows(f))
                                                      frm.dtpSort.Value = Date.Today.AddDays(-1)
                                                      Assert.Equal({"PC-02"}, frm.lv.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text))
                                                      Dim sums As String = Nothing
                                                      answers.On("frmRepSumInt", Sub(s)
                                                                                     Dim sum = DirectCast(s, ElreRo.frmRepSumInt)
                                                                                     sums = String.Join(" ", sum.lblSum1.Text, sum.lblSum2.Text, sum.lblTotCharge.Text, sum.lblTotPaid.Text, sum.lblAsAt.Text)
                                                                                     s.Close()
                                                                                 End Sub)
                                                      frm.btnSum.PerformClick()
                                                      Assert.Equal("3 20 5 30 As At " & Yesterday, sums)
                                                      frm.btnAll.PerformClick()
                                                      DoubleClickFirst(f)
                                                      Assert.Equal(1, Rows(f))
                                                  End Sub)
        Assert.Equal(1L, Db.Scalar("Select Count(*) From Internet"))
    End Sub

    <Theory>
    <InlineData("radBill", "Bill", 2)>
    <InlineData("radInternet", "Internet", 2)>
    <InlineData("radPrinting", "Printing", 2)>
    <InlineData("radPhotostat", "Photostat", 2)>
    <InlineData("radFNB", "Food and Beverage", 2)>
    <InlineData("radOther", "Other Services", 2)>
    <InlineData("radCollection", "Collection", 2)>
    <InlineData("radUser", "User", 2)>
    Public Sub ViewerShowsTheTitlesRowsAllAndOfADay(ByVal radio As String, ByVal title As String, ByVal all As Integer)
        Dim shown As New List(Of Integer)
        Using answers As New Dialogs
            answers.On("frmReportSummary", Sub(f)
                                               DirectCast(Part(f, radio), RadioButton).Checked = True
                                               DirectCast(Part(f, "btnPrint"), Button).PerformClick()
                                               f.Dispose()
                                           End Sub)
            answers.On("frmRepViewer", Sub(f)
                                           Dim frm = DirectCast(f, ElreRo.frmRepViewer)
                                           Assert.Equal(title, frm.Text)
                                           Dim grid = frm.repViewer.Controls.OfType(Of DataGridView)().Single()
                                           shown.Add(grid.Rows.Count)
                                           frm.dtpDate.Value = Date.Today.AddDays(-1)
                                           frm.btnViewDate.PerformClick()
                                           shown.Add(grid.Rows.Count)
                                           frm.btnViewAll.PerformClick()
                                           shown.Add(grid.Rows.Count)
                                           frm.btnClose.PerformClick()
                                       End Sub)
            App.Main().mnuReports.PerformClick()
        End Using
        ' The user report has no date filter, so View by date leaves it as it is.
        Assert.Equal({all, If(title = "User", all, 1), all}, shown)
    End Sub
End Class
