Imports ElreRo.My

Public Class SessionTests

    Public Sub New()
        Db.Fresh()
        Db.Query("Update TBRate Set IntRate = 3600")
    End Sub

    Private Shared ReadOnly Consoles As New Dictionary(Of String, String) From {
        {"Home", "frmMainInternetHome"}, {"MC", "frmMainInternetMC"}, {"10Pack", "frmMainInternet"}, {"20Pack", "frmMainInternet20"}}

    ''' <summary>
    ''' Opens the console from the main window's menu for the edition.
    ''' </summary>
    Public Shared Function Console(ByVal pack As String) As Form
        Dim main = App.Main(pack)
        main.mnuConsole.PerformClick()
        Return main.MdiChildren.Single(Function(f) f.Visible AndAlso f.Name = Consoles(pack))
    End Function

    Public Shared Iterator Function EveryPC() As IEnumerable(Of Object())
        For Each edition In {New With {.Pack = "Home", .PCs = 4}, New With {.Pack = "MC", .PCs = 9}, New With {.Pack = "10Pack", .PCs = 10}, New With {.Pack = "20Pack", .PCs = 20}}
            For pc As Integer = 1 To edition.PCs
                Yield New Object() {edition.Pack, pc}
            Next
        Next
    End Function

    <Theory>
    <MemberData(NameOf(EveryPC))>
    Public Sub StartAndEndASessionOnEachConsole(ByVal pack As String, ByVal pc As Integer)
        Dim nn = pc.ToString("00")
        Dim frm = Console(pack)
        Dim button = DirectCast(Part(frm, "btn" & nn), Button)
        Using answers As New Dialogs
            answers.On("frmPC" & nn, Sub(f)
                                         DirectCast(Part(f, "txtPCNote"), TextBox).Text = "Ali's note"
                                         DirectCast(Part(f, "btnStart"), Button).PerformClick()
                                         DirectCast(Part(f, "btnSave"), Button).PerformClick()
                                     End Sub)
            button.PerformClick()
            Assert.Empty(answers.Messages)
        End Using
        Dim row = Db.Query("Select * From Internet Where PCNo = 'PC-" & nn & "'")
        Assert.Equal(1, row.Rows.Count)
        Assert.Equal("Active", row.Rows(0)("Status"))
        Assert.Equal("Ali's note", row.Rows(0)("PCNote"))
        Assert.Equal("admin", row.Rows(0)("UserID"))
        Assert.Equal(Color.Red, DirectCast(Part(frm, "pic" & nn), Control).BackColor)
        Dim charge = DirectCast(Part(frm, "lblP" & pc), Label)
        Assert.True(Dialogs.WaitFor(Function() charge.Text = FormatCurrency(1) OrElse charge.Text = FormatCurrency(2)), charge.Text)
        Using answers As New Dialogs
            answers.On("frmPC" & nn, Sub(f)
                                         DirectCast(Part(f, "btnEnd"), Button).PerformClick()
                                         DirectCast(Part(f, "btnSave"), Button).PerformClick()
                                     End Sub)
            button.PerformClick()
            Assert.Equal({"Sure to end session?"}, answers.Messages)
        End Using
        row = Db.Query("Select * From Internet Where PCNo = 'PC-" & nn & "'")
        Assert.Equal(1, row.Rows.Count)
        Assert.Equal("Vacant", row.Rows(0)("Status"))
        Assert.NotEqual("", row.Rows(0)("EndTime"))
        Assert.NotEqual(FormatCurrency(0), row.Rows(0)("Charge"))
        Assert.Equal(Color.LawnGreen, DirectCast(Part(frm, "pic" & nn), Control).BackColor)
    End Sub

    <Theory>
    <InlineData(1)><InlineData(2)><InlineData(3)><InlineData(4)><InlineData(5)>
    <InlineData(6)><InlineData(7)><InlineData(8)><InlineData(9)><InlineData(10)>
    <InlineData(11)><InlineData(12)><InlineData(13)><InlineData(14)><InlineData(15)>
    <InlineData(16)><InlineData(17)><InlineData(18)><InlineData(19)><InlineData(20)>
    Public Sub SaveStoresPaidNoteAndAlarmAndTheAlarmEndsTheSession(ByVal pc As Integer)
        Dim nn = pc.ToString("00")
        Db.Query("Update IPAdd Set IPAdd = '127.0.0.1' Where PCNo = 'PC-" & nn & "'")
        Dim frm = Console("20Pack")
        Dim alarmAt = Now.AddSeconds(3)
        Using agent As New Agent, answers As New Dialogs
            answers.On("frmPC" & nn, Sub(f)
                                         ' The ticks are started well inside a second.
                                         Do While Now.Millisecond < 100 OrElse Now.Millisecond > 300
                                             Threading.Thread.Sleep(5)
                                         Loop
                                         DirectCast(Part(f, "btnStart"), Button).PerformClick()
                                         DirectCast(Part(f, "txtPaid"), MaskedTextBox).Text = "5"
                                         DirectCast(Part(f, "txtPCNote"), TextBox).Text = "Ali's note"
                                         DirectCast(Part(f, "dtpAlarm"), DateTimePicker).Value = alarmAt
                                         DirectCast(Part(f, "chkAlarm"), CheckBox).Checked = True
                                         DirectCast(Part(f, "btnSave"), Button).PerformClick()
                                     End Sub)
            DirectCast(Part(frm, "btn" & nn), Button).PerformClick()
            Dim row = Db.Query("Select * From Internet Where PCNo = 'PC-" & nn & "'").Rows(0)
            Assert.Equal("5", row("Paid"))
            Assert.Equal("Ali's note", row("PCNote"))
            Assert.Equal(1L, row("AlarmSet"))
            Assert.Equal(alarmAt.TimeOfDay.ToString("hh\:mm\:ss"), CDate(row("AlarmTime")).TimeOfDay.ToString("hh\:mm\:ss"))
            Assert.True(Dialogs.WaitFor(Function() agent.Got.IsCompleted), "the PC got no warning")
            Assert.Equal("###WARNING2###", agent.Got.Result)
            Assert.True(Dialogs.WaitFor(Function() answers.Messages.Count > 0))
            Assert.Equal({"Operation has been executed on client PC!"}, answers.Messages)
        End Using
        Assert.Equal("Vacant", Db.Scalar("Select Status From Internet Where PCNo = 'PC-" & nn & "'"))
        Assert.Equal(Color.LawnGreen, DirectCast(Part(frm, "pic" & nn), Control).BackColor)
    End Sub

    <Fact>
    Public Sub TheAlarmEndsTheSessionOnATickAfterItsSecond()
        Db.Query("Update IPAdd Set IPAdd = '127.0.0.1' Where PCNo = 'PC-03'")
        Dim frm = Console("20Pack")
        Using agent As New Agent, answers As New Dialogs
            answers.On("frmPC03", Sub(f)
                                      DirectCast(Part(f, "btnStart"), Button).PerformClick()
                                      DirectCast(Part(f, "dtpAlarm"), DateTimePicker).Value = Now.AddSeconds(1)
                                      DirectCast(Part(f, "chkAlarm"), CheckBox).Checked = True
                                      DirectCast(Part(f, "btnSave"), Button).PerformClick()
                                  End Sub)
            DirectCast(Part(frm, "btn03"), Button).PerformClick()
            ' The window is busy past the alarm's second, so no tick falls within it.
            Threading.Thread.Sleep(2500)
            Assert.True(Dialogs.WaitFor(Function() agent.Got.IsCompleted), "the PC got no warning")
            Assert.True(Dialogs.WaitFor(Function() answers.Messages.Count > 0))
        End Using
        Assert.Equal("Vacant", Db.Scalar("Select Status From Internet Where PCNo = 'PC-03'"))
    End Sub

    <Fact>
    Public Sub SessionsStartedInOneSecondOnTwoPCsKeepTheirOwnRows()
        Dim frm = Console("20Pack")
        Using answers As New Dialogs
            For Each nn In {"01", "02"}
                answers.On("frmPC" & nn, Sub(f)
                                             DirectCast(Part(f, "btnStart"), Button).PerformClick()
                                             DirectCast(Part(f, "btnSave"), Button).PerformClick()
                                         End Sub)
            Next
            ' Both starts fall within one second.
            Do While Now.Millisecond > 100
                Threading.Thread.Sleep(5)
            Loop
            DirectCast(Part(frm, "btn01"), Button).PerformClick()
            DirectCast(Part(frm, "btn02"), Button).PerformClick()
        End Using
        Using answers As New Dialogs
            For Each nn In {"01", "02"}
                answers.On("frmPC" & nn, Sub(f)
                                             DirectCast(Part(f, "btnEnd"), Button).PerformClick()
                                             DirectCast(Part(f, "btnSave"), Button).PerformClick()
                                         End Sub)
                DirectCast(Part(frm, "btn" & nn), Button).PerformClick()
                ' Ending PC-01 leaves PC-02's row as it was.
                If nn = "01" Then Assert.Equal("Active", Db.Scalar("Select Status From Internet Where PCNo = 'PC-02'"))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ANoteOver200CharactersIsRefused()
        Dim frm = Console("20Pack")
        Using answers As New Dialogs
            answers.On("frmPC01", Sub(f)
                                      DirectCast(Part(f, "txtPCNote"), TextBox).Text = New String("x"c, 201)
                                      DirectCast(Part(f, "btnStart"), Button).PerformClick()
                                      f.Close()
                                  End Sub)
            DirectCast(Part(frm, "btn01"), Button).PerformClick()
            Assert.Equal({"Text too long. Cannot be more than 200."}, answers.Messages)
        End Using
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Internet"))
        Assert.Equal(Color.LawnGreen, DirectCast(Part(frm, "pic01"), Control).BackColor)
    End Sub
End Class
