' One test per job of the timer, timezone, GAPB and card block/expiry forms, each through the forms' own code as the client opens them.
Public Class JobsTests
    Implements IDisposable

    ' The readers, staff and cards the tests add (units within the 1..128 the reader form allows) go again after each
    ' test, so that the server and other parts never meet them.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit builds a new instance of the class for each test and disposes it afterwards, so
        ' these deletes run after every test, even one whose asserts failed part way. Deleting
        ' tags that a test never added does nothing.
        Exec("DELETE FROM Reader WHERE ReaderTag IN ('D17A','D17B','D17G','C17G','D17K','D17M','P17N')")
        Exec("DELETE FROM Cards WHERE CardNo IN ('C17E','C17F','C17K','C17M','C17N')")
        ' The CP_Card row for C17N goes with its Cards row, since the car-park block test seeds
        ' both.
        Exec("DELETE FROM CP_Card WHERE CardNo = 'C17N'")
        Exec("DELETE FROM Personnel WHERE StaffNo IN ('S17E','S17F','S17K','S17M','S17N')")
        Exec("DELETE FROM Accessibility WHERE AccTag IN ('AC17','AC17K','AC17M','AC17N')")
        Exec("DELETE FROM AntiPassback_ExcludeCard WHERE AntiPassbackTag = 'G17'")
    End Sub

    <Fact>
    Public Sub Timer_AddEditDelete_RefusesProtectedAndBadTime()
        ' StartAnswering clears Messages, so the message assertions below only see boxes raised
        ' during this test.
        StartAnswering()
        ' T17X is removed first so the add succeeds even if an earlier run stopped before its own
        ' delete.
        Exec("DELETE FROM Timer WHERE TimerTag = 'T17X'")
        ' FreeAccTimer is inserted only when it is missing, so the refusal check has a row to
        ' protect. This test never deletes it.
        If Rows("SELECT TimerTag FROM Timer WHERE TimerTag = 'FreeAccTimer'").Count = 0 Then
            Exec("INSERT INTO Timer VALUES ('FreeAccTimer','0000','2359','0000','0000','0000','0000','0000','0000')")
        End If
        ' DBPath points the form at the same server the helpers query, so rows the form writes can
        ' be read back through Rows.
        Dim f As New frmTimer.frmTimer With {.DBPath = Server, .User = "t17"}
        f.Show() : Pump()
        ' The tag box is fetched once and reused: Edit and Del act on whatever tag it holds when
        ' the button is clicked.
        Dim tag = Ctl(Of TextBox)(f, "txtTmr_Tag")
        ' add
        Ctl(Of ToolStripButton)(f, "tsbtnTmr_New").PerformClick()
        tag.Text = "T17X"
        Ctl(Of TextBox)(f, "txtTmr_ST1").Text = "0800" : Ctl(Of TextBox)(f, "txtTmr_ET1").Text = "1200"
        Ctl(Of TextBox)(f, "txtTmr_ST2").Text = "1300" : Ctl(Of TextBox)(f, "txtTmr_ET2").Text = "1700"
        ' Pump lets the save and any message box finish before the read. Rows trims each column
        ' and joins them with "|", which gives "T17X|0800|1200|1300|1700".
        Ctl(Of ToolStripButton)(f, "tsbtnTmr_Save").PerformClick() : Pump()
        Assert.Equal({"T17X|0800|1200|1300|1700"}, Rows("SELECT TimerTag, StartTime01, EndTime01, StartTime02, EndTime02 FROM Timer WHERE TimerTag = 'T17X'"))
        ' a bad time: ":" never reaches the box
        Dim kp As New KeyPressEventArgs(":"c)
        ' The KeyPress handler is called by name with a built event argument. Handled set to True
        ' means the form discarded the character.
        Invoke(f, "txtTmr_SetTimer_KeyPress", Ctl(Of TextBox)(f, "txtTmr_ST1"), kp)
        Assert.True(kp.Handled)
        ' edit
        tag.Text = "T17X"
        ' Only ST1 changes between Edit and Save, so the read checks that one column of the same
        ' row.
        Ctl(Of ToolStripButton)(f, "tsbtnTmr_Edit").PerformClick()
        Ctl(Of TextBox)(f, "txtTmr_ST1").Text = "0900"
        Ctl(Of ToolStripButton)(f, "tsbtnTmr_Save").PerformClick() : Pump()
        Assert.Equal("0900", Rows("SELECT StartTime01 FROM Timer WHERE TimerTag = 'T17X'").Single())
        ' the protected timer is refused
        tag.Text = "FreeAccTimer"
        ' The answerer clicks Yes on any confirmation, so a refusal here can only come from the
        ' form's own check, shown as a box containing "cannot be deleted".
        Ctl(Of ToolStripButton)(f, "tsbtnTmr_Del").PerformClick() : Pump()
        Assert.Contains(Messages, Function(m) m.Contains("cannot be deleted"))
        Assert.Single(Rows("SELECT TimerTag FROM Timer WHERE TimerTag = 'FreeAccTimer'"))
        ' delete
        tag.Text = "T17X"
        Ctl(Of ToolStripButton)(f, "tsbtnTmr_Del").PerformClick() : Pump()
        Assert.Empty(Rows("SELECT TimerTag FROM Timer WHERE TimerTag = 'T17X'"))
        ' A successful delete must also leave an AuditTrail row with this exact description.
        Assert.NotEmpty(Rows("SELECT Description FROM AuditTrail WHERE Description = 'User deletes Timer <T17X>'"))
        f.Close()
    End Sub

    <Fact>
    Public Sub Timezone_EditedOnTwoDoors_EachDoorKeepsItsOwnTimers()
        StartAnswering()
        ' The three timers are made afresh so the timezone and ReaderTimer rows below refer to
        ' existing timers.
        AddTimers("T17A", "T17B", "T17C")
        Exec("DELETE FROM Timezone WHERE TZTag IN ('TZ17A','TZ17B')")
        Exec("INSERT INTO Timezone VALUES ('TZ17A','T17A','T17A','T17A','T17A','T17A','T17A','T17A','T17A')")
        Exec("INSERT INTO Timezone VALUES ('TZ17B','T17B','T17B','T17B','T17B','T17B','T17B','T17B','T17B')")
        ' D17A is on two timezones (TZ17A at set 03, TZ17B at set 04), while D17B is only on TZ17A
        ' at set 03.
        AddReader("D17A", "117", "02") : AddReader("D17B", "118", "02")
        Exec("DELETE FROM ReaderTimezone WHERE ReaderTag IN ('D17A','D17B')")
        Exec("DELETE FROM ReaderTimer WHERE ReaderTag IN ('D17A','D17B')")
        ' Each ReaderTimer row pairs a set and a door with the timer of that set's timezone, which
        ' is what editing TZ17A must rewrite.
        Exec("INSERT INTO ReaderTimezone VALUES ('D17A','03','TZ17A')")
        Exec("INSERT INTO ReaderTimezone VALUES ('D17A','04','TZ17B')")
        Exec("INSERT INTO ReaderTimezone VALUES ('D17B','03','TZ17A')")
        Exec("INSERT INTO ReaderTimer VALUES ('03','D17A','T17A')")
        Exec("INSERT INTO ReaderTimer VALUES ('04','D17A','T17B')")
        Exec("INSERT INTO ReaderTimer VALUES ('03','D17B','T17A')")
        ' as frmTZ's Edit opens it
        Dim info As New frmTimezone.frmTZInfo With {.DBPath = Server, .WhichMode = 2, .TZTagInfo = "TZ17A", .User = "t17"}
        info.Show() : Pump()
        ' Days 1 to 8 all get T17C, matching the eight timer columns inserted after the tag.
        For d As Integer = 1 To 8 : info.UpdateSelection(d, "T17C") : Next
        Ctl(Of Button)(info, "btnTZInfo_OK").PerformClick() : Pump()
        ' MonTmr shows that the timezone row itself changed before the per-door rows are checked.
        Assert.Equal("T17C", Rows("SELECT MonTmr FROM Timezone WHERE TZTag = 'TZ17A'").Single())
        Dim a = Rows("SELECT TimerTag FROM ReaderTimer WHERE ReaderTag = 'D17A'")
        Dim b = Rows("SELECT TimerTag FROM ReaderTimer WHERE ReaderTag = 'D17B'")
        ' D17A's set 03 should now hold T17C while set 04 keeps T17B. D17B has only set 03, so it
        ' must gain T17C and never T17B.
        Assert.Contains("T17B", a)      ' D17A's other timezone keeps its timer
        Assert.Contains("T17C", a)
        Assert.Contains("T17C", b)
        Assert.DoesNotContain("T17B", b) ' D17B has no TZ17B
    End Sub

    ' A door's timezone at the last set, 30, keeps its timer; a day with no timer (the holiday) gives no blank timer row.
    <Fact>
    Public Sub Timezone_Edited_KeepsSet30Timer_AndWritesNoBlankTimer()
        StartAnswering()
        AddTimers("T17A", "T17C", "T17D")
        Exec("DELETE FROM Timezone WHERE TZTag IN ('TZ17A','TZ17D')")
        ' The last timer column of TZ17A is empty, so that day has no timer. The final assert
        ' checks that no empty TimerTag row is written for it.
        Exec("INSERT INTO Timezone VALUES ('TZ17A','T17A','T17A','T17A','T17A','T17A','T17A','T17A','')")
        Exec("INSERT INTO Timezone VALUES ('TZ17D','T17D','T17D','T17D','T17D','T17D','T17D','T17D','T17D')")
        AddReader("D17A", "117", "02")
        Exec("DELETE FROM ReaderTimezone WHERE ReaderTag = 'D17A'")
        Exec("DELETE FROM ReaderTimer WHERE ReaderTag = 'D17A'")
        Exec("INSERT INTO ReaderTimezone VALUES ('D17A','03','TZ17A')")
        ' D17A also uses set 30, on TZ17D. The seeded T17D timer row must survive the rewrite of
        ' TZ17A's timers.
        Exec("INSERT INTO ReaderTimezone VALUES ('D17A','30','TZ17D')")
        Exec("INSERT INTO ReaderTimer VALUES ('03','D17A','T17A')")
        Exec("INSERT INTO ReaderTimer VALUES ('04','D17A','T17D')")
        Dim info As New frmTimezone.frmTZInfo With {.DBPath = Server, .WhichMode = 2, .TZTagInfo = "TZ17A", .User = "t17"}
        info.Show() : Pump()
        ' Only day 1 changes, to T17C. The other days stay T17A, and the last day stays empty.
        info.UpdateSelection(1, "T17C")
        Ctl(Of Button)(info, "btnTZInfo_OK").PerformClick() : Pump()
        Dim a = Rows("SELECT TimerTag FROM ReaderTimer WHERE ReaderTag = 'D17A'")
        Assert.Contains("T17D", a)
        ' Rows trims values, so a TimerTag made only of spaces would also show up here as "".
        Assert.DoesNotContain("", a)
    End Sub

    ' A timezone that cannot be stored is not reported saved. The tag, set past the box's limit of 25, is longer than
    ' the column, so the insert fails as it would with the database failing.
    <Fact>
    Public Sub Timezone_AddFails_DialogStaysOpen_AndNoSaveIsAudited()
        StartAnswering()
        Dim tag = New String("Z"c, 30)
        ' Any audit row left by an earlier run with this description is removed, so the empty
        ' check at the end reflects this run only.
        Exec("DELETE FROM AuditTrail WHERE Description = @p0", "Save new Timezone <" & tag & ">")
        ' WhichMode 1 is add mode. Setting Text from code is not held to a TextBox's MaxLength,
        ' which is how the 30-character tag gets into the box.
        Dim info As New frmTimezone.frmTZInfo With {.DBPath = Server, .WhichMode = 1, .TZTagInfo = "", .User = "t17"}
        info.Show() : Pump()
        Ctl(Of TextBox)(info, "txtTZInfo_Tag").Text = tag
        Ctl(Of Button)(info, "btnTZInfo_OK").PerformClick() : Pump()
        Assert.Contains(Messages, Function(m) m.Contains("Unable to save timezone"))
        ' The dialog must not report OK after the failed insert.
        Assert.NotEqual(DialogResult.OK, info.DialogResult)
        Assert.Empty(Rows("SELECT Description FROM AuditTrail WHERE Description = @p0", "Save new Timezone <" & tag & ">"))
        info.Close()
    End Sub

    ' Answering No to an IMX door's 8-timer warning saves nothing, and nothing is logged or reported saved.
    <Fact>
    Public Sub Timezone_NoAtTimerLimit_DialogStaysOpen_AndNoSaveIsAudited()
        StartAnswering()
        ' Nine timers are made, T17L1 to T17L9. Eight fill TZ17L's days and the ninth fills TZ17N,
        ' so D17A, on both zones, ends up with nine distinct timers.
        Dim tmrs = Enumerable.Range(1, 9).Select(Function(i) "T17L" & i).ToArray()
        AddTimers(tmrs)
        Exec("DELETE FROM Timezone WHERE TZTag IN ('TZ17L','TZ17N')")
        ' Cast(Of Object).ToArray() passes the eight tags as the parameter array itself, binding
        ' them in order to @p0 through @p7.
        Exec("INSERT INTO Timezone VALUES ('TZ17L',@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7)", tmrs.Take(8).Cast(Of Object).ToArray())
        ' One value bound to @p0 fills all eight timer columns of TZ17N.
        Exec("INSERT INTO Timezone VALUES ('TZ17N',@p0,@p0,@p0,@p0,@p0,@p0,@p0,@p0)", tmrs(8))
        AddReader("D17A", "117", "A1")
        Exec("DELETE FROM ReaderTimezone WHERE ReaderTag = 'D17A'")
        Exec("INSERT INTO ReaderTimezone VALUES ('D17A','03','TZ17L')")
        Exec("INSERT INTO ReaderTimezone VALUES ('D17A','04','TZ17N')")
        Exec("DELETE FROM AuditTrail WHERE Description = 'Edit Timezone <TZ17L>'")
        Dim info As New frmTimezone.frmTZInfo With {.DBPath = Server, .WhichMode = 2, .TZTagInfo = "TZ17L", .User = "t17"}
        info.Show() : Pump()
        ' Yes to "Are you sure?", then No to the warning
        Dim n = Messages.Count, sw As New Timer With {.Interval = 20}
        AddHandler sw.Tick, Sub() If Messages.Count > n Then Answer = "No"
        sw.Start()
        Try
            Ctl(Of Button)(info, "btnTZInfo_OK").PerformClick() : Pump()
        Finally
            ' Answer is shared module state and is restored in Finally, because leaving it at "No"
            ' would make later tests decline their confirmations.
            sw.Stop() : Answer = "Yes"
        End Try
        ' The text is matched as the form shows it, double space included.
        Assert.Contains(Messages, Function(m) m.Contains("cannot more than  8 sets"))
        Assert.NotEqual(DialogResult.OK, info.DialogResult)
        Assert.Empty(Rows("SELECT Description FROM AuditTrail WHERE Description = 'Edit Timezone <TZ17L>'"))
        info.Close()
    End Sub

    <Fact>
    Public Sub GAPB_DoorAndCarParkGroup_ListsBothKinds_AndCarParkModeIsFound()
        StartAnswering()
        ' D17G (type 02) matches the door filter and C17G (type 03) the car-park filter given
        ' below.
        AddReader("D17G", "119", "02") : AddReader("C17G", "120", "03")
        Dim f As New frmGAPB.frmGAPB With {.DBPath = Server, .User = "t17", .GAPB = New ArrayList From {"GAP10", "GAP20", "GAP30"},
            .QueryCtrlType_MF = " WHERE (ControllerType < 'A%') ",
            .QueryCtrlType_D = " (ControllerType = '01' OR ControllerType = '02' OR ControllerType = '05' OR ControllerType = '08' )",
            .QueryCtrlType_CP = " (ControllerType = '03' OR ControllerType = '06' OR ControllerType = '09') "}
        f.Show() : Pump()
        ' Mode is set directly and LoadDGVcboDev is called by name to refill the DoorTag combo
        ' column. In Door_CP mode that column must list readers of both kinds.
        f.Mode = "Door_CP"
        Invoke(f, "LoadDGVcboDev")
        ' Items are trimmed because the tags can come back padded from the database.
        Dim items = Ctl(Of DataGridViewComboBoxColumn)(f, "DoorTag").Items.Cast(Of Object).Select(Function(x) CStr(x).Trim()).ToList()
        Assert.Contains("D17G", items)
        Assert.Contains("C17G", items)
        ' Mode is reset to "Door" first, so the final assert proves that GetGroupMode itself set
        ' "CP" from unit 120, the car-park reader.
        f.Mode = "Door"
        Invoke(f, "GetGroupMode", "120")
        Assert.Equal("CP", f.Mode)
        f.Close()
    End Sub

    <Fact>
    Public Sub ExcludeCard_SavedForTheGroup()
        StartAnswering()
        ' Old exclusions for G17 are cleared so the single-row assert below holds on a rerun.
        Exec("DELETE FROM AntiPassback_ExcludeCard WHERE AntiPassbackTag = 'G17'")
        SeedCard("S17E", "C17E", "20991231", "AC17")
        Dim f As New frmGAPB.frmExcludeCard With {.DBPath = Server, .GrpTag = "G17", .User = "t17", .CtrlType = " WHERE (ControllerType < 'A%') ", .CStaff = "Staff"}
        f.Show() : Pump()
        Ctl(Of ToolStripButton)(f, "tsbtnExCard_New").PerformClick() : Pump()
        Dim dgv = Ctl(Of DataGridView)(f, "dgvExCard_Info")
        ' Adding a row straight to the grid takes the place of picking a card. The values follow
        ' the grid's column order: card, staff, name. Save must write it under GrpTag G17.
        dgv.Rows.Add("C17E", "S17E", "Excluded One")
        Ctl(Of ToolStripButton)(f, "tsbtnExCard_Save").PerformClick() : Pump()
        Assert.Equal({"G17|C17E"}, Rows("SELECT AntiPassbackTag, CardNo FROM AntiPassback_ExcludeCard WHERE AntiPassbackTag = 'G17'"))
        f.Close()
    End Sub

    ' After a search shows one of the group's two excluded cards, Edit and Save keep both stored.
    <Fact>
    Public Sub ExcludeCard_EditAfterSearch_KeepsTheWholeList()
        StartAnswering()
        SeedCard("S17E", "C17E", "20991231", "AC17")
        SeedCard("S17F", "C17F", "20991231", "AC17")
        Exec("DELETE FROM AntiPassback_ExcludeCard WHERE AntiPassbackTag = 'G17'")
        ' The group starts with two excluded cards, and the search below narrows the grid to C17E
        ' alone.
        Exec("INSERT INTO AntiPassback_ExcludeCard (AntiPassbackTag, CardNo) VALUES ('G17', 'C17E'), ('G17', 'C17F')")
        Dim f As New frmGAPB.frmExcludeCard With {.DBPath = Server, .GrpTag = "G17", .User = "t17", .CStaff = "Staff"}
        f.Show() : Pump()
        Ctl(Of RadioButton)(f, "rbtnSrchCardNo_Cards").Checked = True
        Ctl(Of TextBox)(f, "txtSrch_Cards").Text = "C17E"
        ' SearchCondition is called by name to filter the grid to the typed card number.
        Invoke(f, "SearchCondition") : Pump()
        Ctl(Of ToolStripButton)(f, "tsbtnExCard_Edit").PerformClick() : Pump()
        ' Save after a narrowed search must still keep C17F, which the grid no longer shows.
        Ctl(Of ToolStripButton)(f, "tsbtnExCard_Save").PerformClick() : Pump()
        ' ORDER BY fixes the row order that the array comparison needs.
        Assert.Equal({"G17|C17E", "G17|C17F"}, Rows("SELECT AntiPassbackTag, CardNo FROM AntiPassback_ExcludeCard WHERE AntiPassbackTag = 'G17' ORDER BY CardNo"))
        f.Close()
    End Sub

    ' Timers open 08:00 to 17:00, made afresh.
    Private Shared Sub AddTimers(ParamArray tags() As String)
        ' Each timer is deleted, then inserted, so a rerun resets the times even when the tag
        ' already exists.
        For Each t In tags
            Exec("DELETE FROM Timer WHERE TimerTag = @p0", t)
            ' Only the first pair holds real times, 0800 to 1700. The other three pairs are 0000.
            Exec("INSERT INTO Timer VALUES (@p0,'0800','1700','0000','0000','0000','0000','0000','0000')", t)
        Next
    End Sub

    ' A reader of the given controller type, alone in its access group at one set, on one timezone.
    Private Shared Sub AddDoorOnZone(reader As String, unit As String, ctrlType As String, accTag As String, setNo As String, tzTag As String)
        ' Earlier rows for accTag are deleted, so the reader is the only door in that access
        ' group, at setNo.
        AddReader(reader, unit, ctrlType)
        Exec("DELETE FROM Accessibility WHERE AccTag = @p0", accTag)
        Exec("INSERT INTO Accessibility (AccTag, DoorTag, SetNo) VALUES (@p0, @p1, @p2)", accTag, reader, setNo)
        ' The reader's timezone rows are cleared, so it sits on this one set and timezone only.
        Exec("DELETE FROM ReaderTimezone WHERE ReaderTag = @p0", reader)
        Exec("INSERT INTO ReaderTimezone VALUES (@p0, @p1, @p2)", reader, setNo, tzTag)
    End Sub

    ' frmBlock as the client opens it, on its Block tab with the staff's cards searched; its commands go into sent.
    Private Shared Function BlockTabFor(staff As String, sent As List(Of String)) As frmBlockExt.frmBlock
        ' Replacing SendCmd with a delegate that appends to sent lets a test assert on every
        ' command the form would transmit.
        Dim f As New frmBlockExt.frmBlock With {.DBPath = Server, .User = "t17", .CardDigit = "0", .QueuePrioMed = 3,
            .QueryCtrlType_MF = " WHERE (ControllerType < 'A%') ", .QueryCtrlType_MFR = " WHERE Reader.ControllerType < 'A%' "}
        f.SendCmd = Sub(s) sent.Add(s)
        f.Show() : Pump()
        ' Pumping after the tab switch lets the tab's load run before its controls are used.
        Ctl(Of TabControl)(f, "tabBlockExt").SelectedIndex = 1 : Pump()
        ' The combo text copies the form's "staff | name" entry, with the name SeedCard stores.
        Ctl(Of ComboBox)(f, "cboBlock_StaffNo").Text = staff & " | Staff " & staff
        Ctl(Of Button)(f, "btnBlock_Search").PerformClick() : Pump()
        Return f
    End Function

    ''' <summary>
    ''' Friend so that ExtendPeriodTests can reuse it. The staff and card are replaced: unblocked
    ''' ("0"), starting 20200101, PIN 1234, with the given yyyymmdd expiry and access group.
    ''' </summary>
    Friend Shared Sub SeedCard(staff As String, card As String, expiry As String, accTag As String)
        Exec("DELETE FROM Personnel WHERE StaffNo = @p0", staff)
        ' The name is built in SQL with "+": staff S17K gets the name "Staff S17K".
        Exec("INSERT INTO Personnel (StaffNo, Name, DeptTag, PostTag, WorkSchd_Set) VALUES (@p0, 'Staff ' + @p0, '', '', '')", staff)
        Exec("DELETE FROM Cards WHERE CardNo = @p0", card)
        Exec("INSERT INTO Cards (CardNo, StaffNo, PIN, Start_Date, Expiry_Date, AccTag, CardType, Blocked, SendBit) VALUES (@p0, @p1, '1234', '20200101', @p2, @p3, 'STF', '0', '1')", card, staff, expiry, accTag)
    End Sub

    <Fact>
    Public Sub Block_SendsCCD_ThroughCallersSendCmd()
        StartAnswering()
        ' D17K is unit 121, type 02, in group AC17K at set 03 on TZ17K.
        AddDoorOnZone("D17K", "121", "02", "AC17K", "03", "TZ17K")
        SeedCard("S17K", "C17K", "20991231", "AC17K")
        Dim sent As New List(Of String)
        Dim f = BlockTabFor("S17K", sent)
        Dim grid = Ctl(Of DataGridView)(f, "dgvBlock")
        ' The staff has one card, so the grid shows exactly one row.
        Assert.Equal(1, grid.Rows.Count)
        ' Column 6 is the block box. Ticking it and pressing Apply must set Blocked to "1" and
        ' send a CCD command naming C17K.
        grid.Rows(0).Cells(6).Value = True
        ' Apply gets a longer pump, since it writes to the database and sends commands before
        ' returning control.
        Ctl(Of Button)(f, "btnApply").PerformClick() : Pump(1000)
        Assert.Equal("1", Rows("SELECT Blocked FROM Cards WHERE CardNo = 'C17K'").Single())
        ' The failure text lists the recorded boxes and the sent commands, to show why no CCD went
        ' out.
        Assert.True(sent.Any(Function(s) s.Contains("CCD") AndAlso s.Contains("C17K")), String.Join(" / ", Messages) & " :: " & String.Join(",", sent))
        ' a refresh reads the stored block back into the loader's box
        grid.Rows(0).Cells(6).Value = False
        ' RefreshGrid reloads from the database. Unticking first proves that the True comes from
        ' the stored Blocked value.
        Invoke(f, "RefreshGrid")
        Assert.Equal(True, grid.Rows(0).Cells(6).Value)
        ' unblock: the card goes back to the unit with CCA
        sent.Clear()
        ' Unticking and pressing Apply must clear Blocked and send CCA for the card.
        grid.Rows(0).Cells(6).Value = False
        Ctl(Of Button)(f, "btnApply").PerformClick() : Pump(1000)
        Assert.Equal("0", Rows("SELECT Blocked FROM Cards WHERE CardNo = 'C17K'").Single())
        Assert.True(sent.Any(Function(s) s.Contains("CCA") AndAlso s.Contains("C17K")), String.Join(" / ", Messages) & " :: " & String.Join(",", sent))
        f.Close()
    End Sub

    <Fact>
    Public Sub Block_CarParkExpiryOnFirstOfMonth_SendsTheDayBefore()
        StartAnswering()
        ' P17N is a car-park reader, type 03, unit 123, on FreeAccTZ at set 01.
        AddDoorOnZone("P17N", "123", "03", "AC17N", "01", "FreeAccTZ")
        SeedCard("S17N", "C17N", "20991231", "AC17N")
        Exec("DELETE FROM CP_Card WHERE CardNo = 'C17N'")
        Exec("INSERT INTO CP_Card (CardNo, StartDate, ExpiryDate, Car1, Car2, Car3, ParkingLotNo, SendBit, Description, SkipAPB, Blocked) " &
             "VALUES ('C17N', '20200101', '20050301', '', '', '', '', '0', '', '0', '0')")
        Dim sent As New List(Of String)
        Dim f = BlockTabFor("S17N", sent)
        ' Apply is pressed with the grid as loaded, and sent must hold this exact command string.
        Ctl(Of Button)(f, "btnApply").PerformClick() : Pump(1000)
        ' 1 March 2005 goes to the car-park unit as the day before, 28 February 2005.
        Assert.Contains("3,123CCAC17N05022800", sent)
        f.Close()
    End Sub

    <Fact>
    Public Sub ManualExpiry_SendsExpiredCardToItsDoor()
        StartAnswering()
        AddDoorOnZone("D17M", "122", "02", "AC17M", "03", "TZ17M")
        ' An expiry of 20000101 is long past, so the manual form lists C17M as expired when it
        ' opens.
        SeedCard("S17M", "C17M", "20000101", "AC17M")
        Dim sent As New List(Of String)
        Dim f As New frmBlockExt.frmManual With {.DBPath = Server, .User = "t17", .CardDigit = "0", .QueuePrioMed = 3,
            .QueryCtrlType_MF = " WHERE (ControllerType < 'A%') ", .QueryCtrlType_MFR = " WHERE Reader.ControllerType < 'A%' "}
        f.SendCmd = Sub(s) sent.Add(s)
        f.Show() : Pump()
        ' Apply must send CCA for the expired card and set its ExpiryCheckBit to "1".
        Ctl(Of Button)(f, "aplyChngeBtn").PerformClick() : Pump(1000)
        Assert.True(sent.Any(Function(s) s.Contains("CCA") AndAlso s.Contains("C17M")), String.Join(" / ", Messages) & " :: " & String.Join(",", sent))
        Assert.Equal("1", Rows("SELECT ExpiryCheckBit FROM Cards WHERE CardNo = 'C17M'").Single())
        ' A handled card is left out of the reloaded list, so a second Apply sends it nothing.
        Dim listed = Ctl(Of DataGridView)(f, "expiredDGV").Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value).Trim()).ToList()
        Assert.DoesNotContain("C17M", listed)
        sent.Clear()
        Ctl(Of Button)(f, "aplyChngeBtn").PerformClick() : Pump(1000)
        ' sent was cleared before the second Apply, so any C17M command here would come from that
        ' Apply.
        Assert.DoesNotContain(sent, Function(s) s.Contains("C17M"))
        f.Close()
    End Sub
End Class
