''' <summary>Expiry date extension (031), as the Cards form's expiry button opens it.</summary>
Public Class ExtDateTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance for each test and disposes it afterwards, so the rows the
    ''' constructor adds are cleaned up once per test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Db.Cleanup()
    End Sub

    ''' <summary>
    ''' Runs before every test and sets up two cards, each with its own holder: one expiring ten
    ''' days ahead and one whose expiry has long passed.
    ''' </summary>
    Public Sub New()
        Db.AddPerson("Q15S4", "Q15 Ext Soon")
        Db.AddPerson("Q15S5", "Q15 Ext Expired")
        Db.AddCard("9915201", "Q15S4", "USR", Db.Today(10))
        Db.AddCard("9915202", "Q15S5", "USR", "20200101")
        ' Clears the history for the test cards so History finds only rows this test writes; a
        ' leftover row would also make ToDictionary fail on a repeated card number.
        Db.Exec("DELETE FROM ExtCardExpDateHist WHERE CardNo LIKE '99152%'")
        Ui.Reset()
    End Sub

    ''' <summary>
    ''' Drives the expiry form on the UI thread: both test cards are selected, setUp picks date or
    ''' period, a remark is typed and Save is pressed. DialogResult is read inside Run, where the
    ''' form lives.
    ''' </summary>
    Private Function Extend(ByVal setUp As Action(Of frmExtension.frmExtDate)) As DialogResult
        Dim result As DialogResult
        Ui.Run(Sub()
                   Dim f As New frmExtension.frmExtDate
                   f.DBPath = Db.Server
                   f.Text = "Cards Expiry Date"
                   f.User = "q15user"
                   f.Show()
                   Dim grid = Ctl(Of DataGridView)(f, "dgvInfo_ExtDate")
                   ' Without this, a row the grid selected on showing would be extended too.
                   grid.ClearSelection()
                   ' RowOf gives -1 for a missing card, and Rows(-1) throws, which Run rethrows as
                   ' a test failure.
                   grid.Rows(Ui.RowOf(grid, "9915201")).Selected = True
                   grid.Rows(Ui.RowOf(grid, "9915202")).Selected = True
                   setUp(f)
                   Ctl(Of TextBox)(f, "txtExtDate_Remark").Text = "q15 remark"
                   Ctl(Of Button)(f, "btnSave_ExtDate").PerformClick()
                   result = f.DialogResult
               End Sub)
        Return result
    End Function

    Private Function History() As Dictionary(Of String, String())
        Return Db.Rows("SELECT CardNo, StaffNo, CurExpDate, ExtExpDate, CardType, Remark FROM ExtCardExpDateHist WHERE CardNo LIKE '99152%'").ToDictionary(Function(r) r(0))
    End Function

    <Fact>
    Public Sub ExtendTwoCardsByDate()
        Dim newDate = Date.Now.Date.AddYears(2)
        Dim result = Extend(Sub(f)
                                Ctl(Of RadioButton)(f, "rbtnDate_ExtDate").Checked = True
                                Ctl(Of DateTimePicker)(f, "dtpEDate_ExtDate").Value = newDate
                            End Sub)
        Dim ext = newDate.ToString("yyyyMMdd")
        ' Abort is the result the form leaves after a successful save.
        Assert.Equal(DialogResult.Abort, result)
        Assert.Equal(ext, Db.Value("SELECT Expiry_Date FROM Cards WHERE CardNo = '9915201'"))
        Assert.Equal(ext, Db.Value("SELECT Expiry_Date FROM Cards WHERE CardNo = '9915202'"))
        Dim h = History()
        Assert.Equal({"9915201", "Q15S4", Db.Today(10), ext, "DAC", "q15 remark"}, h("9915201"))
        Assert.Equal({"9915202", "Q15S5", "20200101", ext, "DAC", "q15 remark"}, h("9915202"))
    End Sub

    <Fact>
    Public Sub ExtendByPeriodKeepsTheTrueCurrentExpiry()
        Extend(Sub(f)
                   Ctl(Of RadioButton)(f, "rbtnPeriod_ExtDate").Checked = True
                   Ctl(Of NumericUpDown)(f, "nudMonth_ExtDate").Value = 6
               End Sub)
        Dim h = History()
        ' A card not yet expired runs on from its own expiry; an expired one from tomorrow.
        Assert.Equal({Db.Today(10), Date.Now.Date.AddDays(10).AddMonths(6).ToString("yyyyMMdd")}, h("9915201").Skip(2).Take(2).ToArray())
        Assert.Equal({"20200101", Date.Now.Date.AddDays(1).AddMonths(6).ToString("yyyyMMdd")}, h("9915202").Skip(2).Take(2).ToArray())
        ' The expired card's record in Cards takes the same new expiry that the history stores.
        Assert.Equal(h("9915202")(3), Db.Value("SELECT Expiry_Date FROM Cards WHERE CardNo = '9915202'"))
    End Sub

    ' Q15S3 shares Q15S4's name; the history still names the staff the card is issued to.
    <Fact>
    Public Sub HistoryKeepsTheCardsOwnStaffWhenTwoShareAName()
        ' Same name as Q15S4 but no card, so a staff lookup by name would now match two people.
        Db.AddPerson("Q15S3", "Q15 Ext Soon")
        Extend(Sub(f)
                   Ctl(Of RadioButton)(f, "rbtnDate_ExtDate").Checked = True
                   Ctl(Of DateTimePicker)(f, "dtpEDate_ExtDate").Value = Date.Now.Date.AddYears(2)
               End Sub)
        Assert.Equal("Q15S4", History()("9915201")(1))
    End Sub

End Class
