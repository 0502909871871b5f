''' <summary>Temporary cards (036), as the client's Temporary Card menu opens them.</summary>
Public Class TempCardTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Db.Cleanup()
    End Sub

    Private Const UserCard As String = "9915101"
    Private Const TempCard As String = "9915102"
    ''' <summary>
    ''' Commands the form hands to SendCmd, in order; each test gets a new list, so it sees only its
    ''' own commands.
    ''' </summary>
    Private ReadOnly Sent As New List(Of String)

    Public Sub New()
        Db.AddPerson("Q15S2", "Q15 Temp Holder")
        ' The user card carries the PIN 1234 and the access tag whose set reaches reader 71 only;
        ' the temporary card has no holder.
        Db.AddCard(UserCard, "Q15S2", "USR", Db.Today(365), "1234", "Q15-ACC")
        Db.AddCard(TempCard, "", "TMP", Db.Today(365))
        Db.Exec("DELETE FROM Reader WHERE ReaderTag LIKE 'Q15-RDR%'",
                "DELETE FROM ReaderTimezone WHERE ReaderTag LIKE 'Q15-RDR%'",
                "DELETE FROM Accessibility WHERE AccTag = 'Q15-ACC'",
                "DELETE FROM TempCard WHERE CardNo = '" & TempCard & "'",
                "DELETE FROM AuditTrail WHERE SystemUser = 'q15user'")
        ' Two readers, units 71 and 72, with ControllerType 01, which the filter given in WithForm
        ' keeps because '01' sorts below 'A'.
        For Each u In {"71", "72"}
            Db.Exec("INSERT INTO Reader (ReaderTag, UnitNo, ControllerType, PINOffset, LockReleaseTime, ATZ_LockRelease, Enable_ATZLR, ATZ_PIN, " &
                    "AntiPassback, InhibitAccess, CardDatabase, CardPIN, DoorSensor, FloorPlan) VALUES ('Q15-RDR" & u & "', '" & u & "', '01', '0', '5', '', '0', '', '0', '0', '1', '0', '0', '')")
        Next
        ' Only reader 71 gets set 03 for the access tag, so the temporary card may be added there
        ' alone.
        Db.Exec("INSERT INTO ReaderTimezone (ReaderTag, SetNo, TZTag) VALUES ('Q15-RDR71', '03', 'Q15-TZ')",
                "INSERT INTO Accessibility (AccTag, DoorTag, SetNo) VALUES ('Q15-ACC', 'Q15-RDR71', '03')")
        Ui.Reset()
    End Sub

    ''' <summary>The card number as the controllers get it (hex when CardNumberDigit is "1").</summary>
    Private Function OnWire(ByVal card As String) As String
        ' Example: 9915101 goes out as 974ADD when the setting is 1; otherwise the decimal text is
        ' used as it is.
        If Db.Value("SELECT CardNumberDigit FROM SystemInformation") = "1" Then Return Convert.ToInt64(card).ToString("X")
        Return card
    End Function

    Private Sub WithForm(ByVal act As Action(Of frmTempCard.frmTempCard))
        Ui.Run(Sub()
                   Dim f As New frmTempCard.frmTempCard
                   f.DBPath = Db.Server
                   f.User = "q15user"
                   f.QueryCtrlType_MF = " WHERE (ControllerType < 'A%') "
                   f.QueryCtrlType_MFR = " WHERE Reader.ControllerType < 'A%' "
                   f.QueuePrioMed = "3"
                   ' Capturing the commands keeps them from reaching any controller and lets the
                   ' asserts read them.
                   f.SendCmd = Sub(c) Sent.Add(c)
                   f.CStaff = "Staff"
                   f.Show()
                   Dim grid = Ctl(Of DataGridView)(f, "dgvTempCard_Info")
                   ' ClickRow raises CellClick so the form loads the user card as a real click
                   ' would; the Attach and Detach buttons act on that card.
                   Ui.ClickRow(grid, Ui.RowOf(grid, UserCard))
                   act(f)
                   f.Close()
               End Sub)
    End Sub

    Private Sub Attach()
        ' Answers the pick-list dialog that Attach opens by choosing the temporary card; Ui posts
        ' this handler to the dialog once it shows.
        Ui.OnDialog = Sub(d)
                          Dim lst = Ctl(Of ListBox)(d, "lstTempCard")
                          lst.SelectedItem = TempCard
                          Ctl(Of Button)(d, "btnAttach").PerformClick()
                      End Sub
        WithForm(Sub(f)
                     ' A duration of three days gives the expiry of today plus three that is
                     ' asserted below.
                     Ctl(Of NumericUpDown)(f, "nudTempCard_Duration").Value = 3
                     Ctl(Of ToolStripButton)(f, "tsbtnTempCard_Attach").PerformClick()
                 End Sub)
    End Sub

    <Fact>
    Public Sub IssueAndReturnTemporaryCard()
        Attach()
        Assert.Equal(TempCard, Db.Value("SELECT TmpCardNo FROM Cards WHERE CardNo = '" & UserCard & "'"))
        Assert.Equal({Db.Today(), Db.Today(3)}, Db.Rows("SELECT Start_Date, Expiry_Date FROM Cards WHERE CardNo = '" & TempCard & "'")(0))
        Assert.Equal({Db.Today(), "Q15S2", TempCard, Db.Today(3)}, Db.Rows("SELECT SDate, StaffNo, CardNo, ExpDate FROM TempCard WHERE CardNo = '" & TempCard & "'")(0))
        ' The user card leaves every door controller; the temporary card gets the user card's PIN and access set.
        Assert.Contains("3,071CCD" & OnWire(UserCard), Sent)
        Assert.Contains("3,072CCD" & OnWire(UserCard), Sent)
        ' The 3 is QueuePrioMed and 71 the reader's unit, followed by PIN 1234 and access set 03.
        Assert.Contains("3,071CCA" & OnWire(TempCard) & "123403", Sent)
        ' Reader 72 has no access set for the tag, so the temporary card must not be added there.
        Assert.DoesNotContain(Sent, Function(c) c.StartsWith("3,072CCA"))

        ' Emptied so the detach asserts see only the commands the detach sends.
        Sent.Clear()
        WithForm(Sub(f) Ctl(Of ToolStripButton)(f, "tsbtnTempCard_Detach").PerformClick())
        Assert.Equal("", Db.Value("SELECT TmpCardNo FROM Cards WHERE CardNo = '" & UserCard & "'"))
        Assert.Contains("3,071CCD" & OnWire(TempCard), Sent)
        Assert.Contains("3,072CCD" & OnWire(TempCard), Sent)
        Assert.Contains("3,071CCA" & OnWire(UserCard) & "123403", Sent)
        Dim audit = Db.Rows("SELECT Description FROM AuditTrail WHERE SystemUser = 'q15user' AND Description LIKE '%" & UserCard & "%'").Select(Function(r) r(0)).ToList()
        Assert.Contains("Attached temporary card <" & TempCard & "> to card <" & UserCard & ">", audit)
        Assert.Contains("Detached temporary card from <" & UserCard & ">", audit)
    End Sub

    <Fact>
    Public Sub AttachAnsweredNoChangesNothing()
        ' The No answers the form's confirmation box; btnCancel then closes the dialog so the form
        ' can return.
        Ui.Answers.Enqueue(DialogResult.No)
        Ui.OnDialog = Sub(d)
                          Ctl(Of ListBox)(d, "lstTempCard").SelectedItem = TempCard
                          Ctl(Of Button)(d, "btnAttach").PerformClick()
                          Ctl(Of Button)(d, "btnCancel").PerformClick()
                      End Sub
        WithForm(Sub(f) Ctl(Of ToolStripButton)(f, "tsbtnTempCard_Attach").PerformClick())
        Assert.Equal("", Db.Value("SELECT TmpCardNo FROM Cards WHERE CardNo = '" & UserCard & "'"))
        Assert.Empty(Sent)
    End Sub

End Class
