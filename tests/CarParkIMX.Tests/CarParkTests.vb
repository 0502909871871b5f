' 001 fCPark, opened as the client's car-park menu opens it (frmMain.2.vb), with its commands
' going to a list instead of the client's QueueCommand.
<Collection("CarParkIMX")>
Public Class CarParkTests
    Implements IDisposable

    ' What the Q01 tests add goes again after each test.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Only rows under the 99001 card prefix and the Q01 tags are deleted here. The Q02 and IMX
        ' tests clear their own rows in Finally blocks, so any new Q01 row needs a matching
        ' pattern in this list.
        Exec("DELETE FROM CP_Card WHERE CardNo LIKE '99001%'", "DELETE FROM Reader WHERE ReaderTag LIKE 'Q01%'",
             "DELETE FROM Cards WHERE CardNo LIKE '99001%'", "DELETE FROM Personnel WHERE StaffNo LIKE 'Q01%'",
             "DELETE FROM Accessibility WHERE AccTag = 'Q01ACC'", "DELETE FROM ReaderTimezone WHERE ReaderTag LIKE 'Q01%'")
    End Sub

    ''' <summary>
    ''' Compared as strings: controller types that begin with a digit sort below 'A' and match,
    ''' while codes that begin with a letter do not. The whole text, WHERE included, goes to
    ''' QueryCtrlType_MF.
    ''' </summary>
    Private Const MF As String = " WHERE (ControllerType < 'A%') "
    ''' <summary>
    ''' These are the three controller type codes fCPark is given for car-park units. Every reader
    ''' this class adds passes '03' to AddReader.
    ''' </summary>
    Private Const CP As String = " (ControllerType = '03' OR ControllerType = '06' OR ControllerType = '09') "
    ''' <summary>
    ''' The same three codes, applied to DevType, the column TransRecord uses. AddSwipes writes
    ''' DevType '03', one of them.
    ''' </summary>
    Private Const DevCP As String = " (DevType = '03' OR DevType = '06' OR DevType = '09') "

    ''' <summary>
    ''' cardDigit goes to CardDigit. Only the batch delete test passes '1' and expects hex card
    ''' numbers in its CCD; every other test passes '0'.
    ''' </summary>
    Private Shared Function Open(ByVal sent As List(Of String), ByVal cardDigit As String) As CarPark.fCPark
        ' CarPark and arrModule start as empty lists and the queue priorities 1, 3 and 5 are
        ' fixed, so every test opens the form with the same settings.
        Dim frm As New CarPark.fCPark With {.DBPath = Server, .CardDigit = cardDigit, .CarPark = New ArrayList,
            .CPersonnel = "Personnel", .CPosition = "Position", .CStaff = "Staff", .CDepartment = "Department",
            .QueuePrioLow = 1, .QueuePrioMed = 3, .QueuePrioHigh = 5, .User = "admin",
            .QueryCtrlType_CP = CP, .QueryDevType_CP = DevCP, .QueryCtrlType_MF = MF, .arrModule = New ArrayList}
        ' Assigned before Show, so a command sent while Load runs already lands in sent.
        frm.SndCmd = Sub(s) sent.Add(s)
        frm.Show()
        ' Lets Load and the first layout finish before the test reads or sets any control.
        Application.DoEvents()
        Return frm
    End Function

    Private Shared Sub Click(ByVal frm As Form, ByVal item As String)
        ' Menu and tool strip items are not Controls, so the item is fetched with Member instead
        ' of Ctl. PerformClick runs the handler on this thread, and DoEvents then handles whatever
        ' the handler posted.
        CType(Member(frm, item), ToolStripItem).PerformClick()
        Application.DoEvents()
    End Sub

    ' A click on a grid row, as the user picks a card.
    Private Shared Sub PickRow(ByVal frm As Form, ByVal grid As DataGridView, ByVal i As Integer)
        ' Setting the current cell and the selection does not run the form's click code. The
        ' handler is therefore called directly with column 0 and row i, as a click on the row's
        ' first cell would raise it.
        grid.CurrentCell = grid.Rows(i).Cells(0)
        grid.Rows(i).Selected = True
        CallPrivate(frm, "dgvCP_Info_CellClick", grid, New DataGridViewCellEventArgs(0, i))
    End Sub

    Private Shared Function Cards() As String()
        ' Each row is joined with commas, so an empty Car3 leaves two commas side by side, as in
        ' '9900101,WXA1,WXB1,,L1'. ORDER BY CardNo keeps the array order fixed for Assert.Equal.
        Return Rows("SELECT CardNo, Car1, Car2, Car3, ParkingLotNo FROM CP_Card WHERE CardNo LIKE '99001%' ORDER BY CardNo").Select(Function(r) String.Join(",", r)).ToArray()
    End Function

    ' Add two cards with cars, see them listed, edit one's cars, delete the other: CP_Card follows,
    ' and the delete removes the card from the car-park unit (CCD).
    <Fact>
    Public Sub AddListEditDeleteCardsWithCars()
        ' Starts with no Q01 rows, so the card list asserted below holds just what this test adds.
        Exec("DELETE FROM CP_Card WHERE CardNo LIKE '99001%'", "DELETE FROM Reader WHERE ReaderTag LIKE 'Q01%'",
             "DELETE FROM Cards WHERE CardNo LIKE '99001%'", "DELETE FROM Personnel WHERE StaffNo LIKE 'Q01%'")
        ' Unit number 12 reappears as 012 in the CCD that the delete sends.
        AddReader("Q01CP1", "12", "03")
        Dim sent As New List(Of String)
        Using mb As New MsgBoxAnswerer(DialogResult.Yes), frm = Open(sent, "0")
            ' For '9900101', Substring(6) is '1', so the lot is 'L1' and the plates are WXA1 and
            ' WXB1.
            For Each c In {"9900101", "9900102"}
                Click(frm, "tsmiCP_AddCard")
                Ctl(Of TextBox)(frm, "txtCP_CardNo").Text = c
                Ctl(Of TextBox)(frm, "txtCP_LotNo").Text = "L" & c.Substring(6)
                For Each car In {"WXA" & c.Substring(6), "WXB" & c.Substring(6)}
                    Ctl(Of TextBox)(frm, "txtCP_CarReg").Text = car
                    ' Each Add moves the plate text into the car list. Two of the three car
                    ' columns are filled, so Car3 stays empty.
                    Ctl(Of Button)(frm, "btnCP_CardAddCar").PerformClick()
                Next
                ' Save is the step that writes the card and its cars to CP_Card.
                Click(frm, "tsbtnCP_Save")
            Next
            Assert.Equal({"9900101,WXA1,WXB1,,L1", "9900102,WXA2,WXB2,,L2"}, Cards())
            Dim grid = Ctl(Of DataGridView)(frm, "dgvCP_Info")
            ' Column 0 holds the card number. The row indexes used next come from positions in the
            ' grid, not from the order of the inserts.
            Dim listed = grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells(0).Value.ToString).ToList()
            Assert.Contains("9900101", listed)
            Assert.Contains("9900102", listed)

            ' edit 9900101: drop its first car, add another
            PickRow(frm, grid, listed.IndexOf("9900101"))
            ' Edit works on the card that the row click loaded into the detail controls.
            Click(frm, "tsmiCP_EditCard")
            Dim cars = Ctl(Of ListBox)(frm, "lboCP_CarReg")
            ' Index 0 is WXA1, the first plate added. With it removed, WXB1 moves to Car1 and the
            ' new WXC1 takes Car2, which gives '9900101,WXB1,WXC1,,L1'.
            cars.SelectedIndex = 0
            Ctl(Of Button)(frm, "btnCP_CardRemCar").PerformClick()
            Ctl(Of TextBox)(frm, "txtCP_CarReg").Text = "WXC1"
            Ctl(Of Button)(frm, "btnCP_CardAddCar").PerformClick()
            Click(frm, "tsbtnCP_Save")
            Assert.Equal({"9900101,WXB1,WXC1,,L1", "9900102,WXA2,WXB2,,L2"}, Cards())

            ' delete 9900102
            listed = grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells(0).Value.ToString).ToList()
            PickRow(frm, grid, listed.IndexOf("9900102"))
            Click(frm, "tsmiCP_DelCard")
            Assert.Equal({"9900101,WXB1,WXC1,,L1"}, Cards())
            ' The command carries unit 012 and the card number in decimal, because CardDigit is
            ' '0'.
            Assert.Contains("3,012CCD9900102", sent)
        End Using
    End Sub

    ' Upload: the dialog fCPark opens sends each card's CCA (expiry the day before, yyMMdd) and its
    ' APB reset (CAE) to the ticked CPA300 unit through fCPark's SndCmd. Option 3, a range of the
    ' cards whose SkipAPB is 0, sends none whose SkipAPB is 1.
    <Fact>
    Public Sub UploadSendsCcaAndCaeToCarParkUnit()
        ' Besides the cards, this clears the access group and reader timezone rows this test
        ' inserts.
        Exec("DELETE FROM CP_Card WHERE CardNo LIKE '99001%'", "DELETE FROM Reader WHERE ReaderTag LIKE 'Q01%'",
             "DELETE FROM Cards WHERE CardNo LIKE '99001%'", "DELETE FROM Personnel WHERE StaffNo LIKE 'Q01%'",
             "DELETE FROM Accessibility WHERE AccTag = 'Q01ACC'", "DELETE FROM ReaderTimezone WHERE ReaderTag LIKE 'Q01%'")
        ' Unit 13, which appears as 013 in the commands asserted below.
        AddReader("Q01CP2", "13", "03")
        AddCardHolder("9900111", "Q01S1", "Holder One", "Q01ACC")
        ' Access group Q01ACC, the holder's group, gets unit Q01CP2 in set 01 under FreeAccTZ.
        ' Card 9900111 is stored with SkipAPB '1'.
        Exec("INSERT INTO Accessibility (AccTag, DoorTag, SetNo, Description) VALUES ('Q01ACC', 'Q01CP2', '01', '')",
             "INSERT INTO ReaderTimezone (ReaderTag, SetNo, TZTag) VALUES ('Q01CP2', '01', 'FreeAccTZ')",
             "INSERT INTO CP_Card (CardNo, StartDate, ExpiryDate, Car1, Car2, Car3, ParkingLotNo, SendBit, Description, SkipAPB, Blocked) " &
             "VALUES ('9900111', '20240101', '20300301', 'WXD1', '', '', '', '0', '', '1', '0')")
        ' 9900110 and 9900112 sit on either side of 9900111 and carry SkipAPB '0'. The option 3
        ' range from 9900110 to 9900112 takes in 9900111 by number, yet only the other two must
        ' get a CCA.
        For Each c In {"9900110", "9900112"}
            AddCardHolder(c, "Q01S" & c, "Holder", "Q01ACC")
            Exec("INSERT INTO CP_Card (CardNo, StartDate, ExpiryDate, Car1, Car2, Car3, ParkingLotNo, SendBit, Description, SkipAPB, Blocked) " &
                 "VALUES ('" & c & "', '20240101', '20300301', '', '', '', '', '0', '', '0', '0')")
        Next
        ' The expected card text is built from the database's CardNumberDigit rather than the '0'
        ' given to Open, so the assertions hold under either setting.
        Dim digit = Rows("SELECT CardNumberDigit FROM SystemInformation")(0)(0)
        ' With digit '1', 9900111 becomes hex 97104F; PadLeft only adds zeros to numbers shorter
        ' than six hex digits. Otherwise the card stays decimal.
        Dim hex = Function(c As String) If(digit = "1", Convert.ToInt64(c).ToString("X").PadLeft(6, "0"c), c)
        Dim card = hex("9900111")
        Dim sent As New List(Of String)
        Using mb As New MsgBoxAnswerer(), frm = Open(sent, "0")
            ' The handler is registered before the click that opens the dialog, and it ends with
            ' the Using once that click has returned.
            Using OnDialog(Of CarPark.frmDownload_CPCard)(
                Sub(d)
                    Dim readers = Ctl(Of CheckedListBox)(d, "clbDL_CPCard_Readers")
                    ' The unit is ticked before the mode and option change and again after them,
                    ' so it is ticked when Send runs.
                    readers.SetItemChecked(readers.Items.IndexOf("Q01CP2"), True)
                    Ctl(Of RadioButton)(d, "rdoDL_CPCard_Upload").Checked = True
                    ' Option index 0 here; the range upload further on uses index 3.
                    Ctl(Of ComboBox)(d, "cboDL_CPCard_Options").SelectedIndex = 0
                    readers.SetItemChecked(readers.Items.IndexOf("Q01CP2"), True)
                    Ctl(Of Button)(d, "btnDL_CPCard_Send").PerformClick()
                End Sub)
                Click(frm, "tsbtnCP_Upload")
            End Using
            ' This is the CCA for unit 013. '30022800' begins with the day before the stored
            ' ExpiryDate, in yyMMdd form.
            Assert.Contains("3,013CCA" & card & "30022800", sent)
            Assert.Contains("3,013CAE" & card & "03", sent)
            ' Cleared so the range check sees only the second upload's commands.
            sent.Clear()
            SendRange(frm, "rdoDL_CPCard_Upload", 3, "9900110", "9900112", "Q01CP2")
        End Using
        ' Only CCA lines are compared, in the order they were sent; the StartsWith filter leaves
        ' out the range upload's other commands.
        Assert.Equal({"3,013CCA" & hex("9900110") & "30022800", "3,013CCA" & hex("9900112") & "30022800"}, sent.Where(Function(c) c.StartsWith("3,013CCA")).ToArray())
    End Sub

    ' Batch delete: the cards moved to the removal list are deleted from CP_Card and from every
    ' car-park unit, with the card number in hex when the system uses hex card numbers.
    <Fact>
    Public Sub BatchDeleteSendsHexCardNumber()
        Exec("DELETE FROM CP_Card WHERE CardNo LIKE '99001%'", "DELETE FROM Reader WHERE ReaderTag LIKE 'Q01%'",
             "DELETE FROM Cards WHERE CardNo LIKE '99001%'", "DELETE FROM Personnel WHERE StaffNo LIKE 'Q01%'")
        ' Unit 14, which appears as 014 in the CCD.
        AddReader("Q01CP3", "14", "03")
        AddCardHolder("9900121", "Q01S2", "Holder Two", "")
        Exec("INSERT INTO CP_Card (CardNo, StartDate, ExpiryDate, Car1, Car2, Car3, ParkingLotNo, SendBit, Description, SkipAPB, Blocked) " &
             "VALUES ('9900121', '20240101', '20300101', 'WXE1', '', '', '', '0', '', '0', '0')")
        Dim sent As New List(Of String)
        ' CardDigit '1' makes the form send hex card numbers, which is the case this test checks.
        Using mb As New MsgBoxAnswerer(DialogResult.Yes), frm = Open(sent, "1")
            Using OnDialog(Of CarPark.frmDelCPCard)(
                Sub(d)
                    Dim g = Ctl(Of DataGridView)(d, "dgvActualCP_Info")
                    ' Cell values are trimmed before comparing, so padding in the grid does not
                    ' hide the card.
                    g.CurrentCell = g.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value).Trim = "9900121").Cells(0)
                    ' The move arrow's click handler is called directly. It puts the current row
                    ' on the removal list before the delete button is pressed.
                    CallPrivate(d, "PicMoveOneToBtm_Click", d, EventArgs.Empty)
                    Ctl(Of Button)(d, "BtnCP_DelCards").PerformClick()
                End Sub)
                Click(frm, "tsbtnCP_BatchDel")
            End Using
        End Using
        ' 9900121 is hex 971059, already six digits, so PadLeft adds nothing. The unit shows as
        ' 014.
        Assert.Contains("3,014CCD" & Convert.ToInt64("9900121").ToString("X").PadLeft(6, "0"c), sent)
        ' With 9900121 gone, no 99001 card is left in CP_Card.
        Assert.Empty(Cards())
    End Sub

    ' Batch delete's Cancel, pressed inside its modal loop, leaves Car Park enabled, and its Close
    ' then closes it.
    <Fact>
    Public Sub BatchDeleteCancelLeavesCarParkAnswering()
        Using mb As New MsgBoxAnswerer(), frm = Open(New List(Of String), "0")
            ' Cancel is pressed from inside the dialog's handler, so it runs while the batch
            ' delete's modal loop is active.
            Using OnDialog(Of CarPark.frmDelCPCard)(Sub(d) Ctl(Of Button)(d, "BtnCP_Cancel").PerformClick())
                Click(frm, "tsbtnCP_BatchDel")
            End Using
            ' The form is still enabled after the dialog has closed, so Car Park still takes the
            ' Close click below.
            Assert.True(frm.Enabled)
            Click(frm, "tsbtnCP_Close")
            ' Close hides the form, which Visible reports.
            Assert.False(frm.Visible)
        End Using
    End Sub

    ' Card Sel's Add registers the picked card, and the grid lists it once the picker closes.
    <Fact>
    Public Sub CardSelAddListsNewCard()
        ' Only CP_Card is cleared here. The holder's Cards and Personnel rows fall under Dispose's
        ' 99001 and Q01 patterns.
        Exec("DELETE FROM CP_Card WHERE CardNo LIKE '99001%'")
        AddCardHolder("9900131", "Q01S3", "Holder Three", "")
        Using mb As New MsgBoxAnswerer(), frm = Open(New List(Of String), "0")
            ' Add Card comes first, because Card Sel is pressed while a card is being added.
            Click(frm, "tsmiCP_AddCard")
            Using OnDialog(Of CarPark.frmSlctCardData)(
                Sub(d)
                    Dim g = Ctl(Of DataGridView)(d, "dgv_CP")
                    ' ClearSelection leaves the picked card as the only selected row when Add
                    ' runs.
                    g.ClearSelection()
                    g.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value).Trim = "9900131").Selected = True
                    Ctl(Of Button)(d, "btnAdd").PerformClick()
                End Sub)
                Ctl(Of Button)(frm, "btnCP_CardSel").PerformClick()
            End Using
            Assert.Contains("9900131", Listed(Ctl(Of DataGridView)(frm, "dgvCP_Info")))
        End Using
    End Sub

    ' Bay counter: with 50 bays, 10 reserved (CP_Info), in/out counts from the live monitor show the
    ' bays left; any exceeded bay shows none left.
    <Fact>
    Public Sub BayCounterFollowsUsedAndExceeded()
        ' The whole CP_Info table is replaced by one Default row: 50 bays with 10 reserved, so 40
        ' are free for the counter to count down.
        Exec("DELETE FROM CP_Info", "INSERT INTO CP_Info (DevGrpTag, Total_CarPark, Reserved, CurrentIn, Exceeded) VALUES ('Default', '50', '10', '0', '0')")
        Dim sent As New List(Of String)
        Using mb As New MsgBoxAnswerer(), frm = Open(sent, "0")
            Dim tabs = Ctl(Of TabControl)(frm, "tabCPark")
            ' The bay board sits on the info page, so that page is shown and its messages handled
            ' before its text box is read.
            tabs.SelectedTab = CType(Member(frm, "tpgCP_Info"), TabPage)
            Application.DoEvents()
            Dim left = Ctl(Of TextBox)(frm, "txtCPInfo_PBaysLeft")
            ' 50 total, less 10 reserved, less 12 gives 28.
            frm.UpdatePB(12, 0)
            Assert.Equal("28", left.Text)
            ' 50 less 10 less 40 is already 0. With 2 as the second argument, the box must still
            ' show '0'.
            frm.UpdatePB(40, 2)
            Assert.Equal("0", left.Text)
        End Using
    End Sub

    ' ---- the other jobs: their rows carry the 99002 card prefix, Q02 tags and the date 15 Mar 2001 ----
    Private Const Day As String = "20010315"
    ''' <summary>
    ''' Evaluated once, when the class is first used: yesterday in yyyyMMdd form. AddTwoCards gives
    ''' both cards this expiry, so they start out expired.
    ''' </summary>
    Private Shared ReadOnly Expired As String = Date.Today.AddDays(-1).ToString("yyyyMMdd")
    ''' <summary>
    ''' One year from today; the extend test compares it in yyyyMMdd form.
    ''' </summary>
    Private Shared ReadOnly Extended As Date = Date.Today.AddYears(1)

    Private Shared Sub Cleanup()
        ' Used at both ends of each Q02 test. TransRecord rows are matched on the card number in
        ' TransData, and CP_Bay_Group rows on the Q02 group tag.
        Exec("DELETE FROM CP_Card WHERE CardNo LIKE '99002%'", "DELETE FROM Cards WHERE CardNo LIKE '99002%'",
             "DELETE FROM Personnel WHERE StaffNo LIKE 'Q02%'", "DELETE FROM Department WHERE DeptTag = 'Q02D'",
             "DELETE FROM Reader WHERE ReaderTag LIKE 'Q02%'", "DELETE FROM CP_Bay_Group WHERE DevGrpTag LIKE 'Q02%'",
             "DELETE FROM TransRecord WHERE TransData LIKE '99002%'", "DELETE FROM CP_IncompProcData WHERE CardNo LIKE '99002%'",
             "DELETE FROM ExtCardExpDateHist WHERE CardNo LIKE '99002%'")
    End Sub

    ' Two car-park cards held by staff of department Q02D.
    Private Shared Sub AddTwoCards()
        ' Cleanup runs first, so rows left by an earlier run don't clash with these inserts.
        Cleanup()
        Exec("INSERT INTO Department (DeptTag, DeptDesc) VALUES ('Q02D', 'Q02 Dept')")
        ' n = '1' gives card 9900201, staff Q02S1, plate WQP1 and lot Q2L1. Both cards get SendBit
        ' '1' and the Expired date.
        For Each n In {"1", "2"}
            AddCardHolder("990020" & n, "Q02S" & n, "Q02 Holder " & n, "")
            Exec("UPDATE Personnel SET DeptTag = 'Q02D' WHERE StaffNo = 'Q02S" & n & "'",
                 "INSERT INTO CP_Card (CardNo, StartDate, ExpiryDate, Car1, Car2, Car3, ParkingLotNo, SendBit, Description, SkipAPB, Blocked) " &
                 "VALUES ('990020" & n & "', '20000101', '" & Expired & "', 'WQP" & n & "', '', '', 'Q2L" & n & "', '1', '', '0', '0')")
        Next
    End Sub

    Private Shared Sub Pick(ByVal cbo As ComboBox, ByVal text As String)
        ' FindStringExact returns -1 when no item matches the whole text. A match is chosen by
        ' index; otherwise the text is typed into the box.
        Dim i = cbo.FindStringExact(text)
        If i >= 0 Then cbo.SelectedIndex = i Else cbo.Text = text
    End Sub

    ' The dialog fCPark's upload button opens: a range of cards, in the given mode and option, to one ticked unit.
    Private Shared Sub SendRange(ByVal frm As Form, ByVal mode As String, ByVal opt As Integer, ByVal fromNo As String, ByVal toNo As String, ByVal reader As String)
        ' The handler sets the mode, the option, both ends of the range and the unit, in that
        ' order, then presses Send. The upload click opens the dialog that runs it.
        Using OnDialog(Of CarPark.frmDownload_CPCard)(
            Sub(d)
                Ctl(Of RadioButton)(d, mode).Checked = True
                Ctl(Of ComboBox)(d, "cboDL_CPCard_Options").SelectedIndex = opt
                Pick(Ctl(Of ComboBox)(d, "cboDL_CPCard_From"), fromNo)
                Pick(Ctl(Of ComboBox)(d, "cboDL_CPCard_To"), toNo)
                Dim readers = Ctl(Of CheckedListBox)(d, "clbDL_CPCard_Readers")
                readers.SetItemChecked(readers.Items.IndexOf(reader), True)
                Ctl(Of Button)(d, "btnDL_CPCard_Send").PerformClick()
            End Sub)
            Click(frm, "tsbtnCP_Upload")
        End Using
    End Sub

    ' The info tab, where the bay board and the reports are.
    Private Shared Sub InfoTab(ByVal frm As Form)
        Ctl(Of TabControl)(frm, "tabCPark").SelectedTab = CType(Member(frm, "tpgCP_Info"), TabPage)
        Application.DoEvents()
    End Sub

    Private Shared Function Listed(ByVal grid As DataGridView) As List(Of String)
        ' Column 0 is trimmed, so card numbers compare without padding.
        Return grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value).Trim).ToList()
    End Function

    ' Search by car plate lists only the card that has the plate.
    <Fact>
    Public Sub SearchByCarPlateListsTheCard()
        AddTwoCards()
        Try
            Using mb As New MsgBoxAnswerer(), frm = Open(New List(Of String), "0")
                Click(frm, "tsmiCP_SearchCard")
                ' Plate search mode, then the plate that only card 9900202 holds.
                Ctl(Of RadioButton)(frm, "Rbtn_CarPlate").Checked = True
                Ctl(Of TextBox)(frm, "txtSearch").Text = "WQP2"
                Ctl(Of Button)(frm, "BtnSearch_CarPark").PerformClick()
                Assert.Equal({"9900202"}, Listed(Ctl(Of DataGridView)(frm, "dgvCP_Info")))
                ' The single match also fills the card number box.
                Assert.Equal("9900202", Ctl(Of TextBox)(frm, "txtCP_CardNo").Text.Trim)
            End Using
        Finally
            Cleanup()
        End Try
    End Sub

    ' Remove a range of cards from the ticked car-park unit: one CCD per card through SndRemCardCmd.
    ' The range runs from a ten-digit card to a seven-digit one, picked in list order, and takes
    ' every card whose number lies between them.
    <Fact>
    Public Sub RemoveRangeSendsCcdPerCard()
        AddTwoCards()
        ' Unit 21, which appears as 021 in each CCD.
        AddReader("Q02CP1", "21", "03")
        ' A ten-digit number with leading zeros. Cleanup's 99002% pattern doesn't match it, hence
        ' the extra deletes in Finally.
        AddCardHolder("0009900203", "Q02S3", "Q02 Holder 3", "")
        Exec("INSERT INTO CP_Card (CardNo, StartDate, ExpiryDate, Car1, Car2, Car3, ParkingLotNo, SendBit, Description, SkipAPB, Blocked) " &
             "VALUES ('0009900203', '20000101', '20991231', '', '', '', '', '1', '', '0', '0')")
        Dim sent As New List(Of String)
        Try
            Using mb As New MsgBoxAnswerer(DialogResult.Yes), frm = Open(sent, "0")
                ' As numbers the bounds are 9900203 and 9900201, so 9900202 lies between them and
                ' gets a CCD, even though as text it sorts after 9900201. The ten-digit card is
                ' sent with its zeros.
                SendRange(frm, "rdoDL_CPCard_Remove", 1, "0009900203", "9900201", "Q02CP1")
            End Using
            ' Filtering on unit 021's prefix leaves out any other command the dialog sends.
            Assert.Equal({"3,021CCD0009900203", "3,021CCD9900201", "3,021CCD9900202"}, sent.Where(Function(c) c.StartsWith("3,021")).ToArray())
        Finally
            Exec("DELETE FROM CP_Card WHERE CardNo = '0009900203'", "DELETE FROM Cards WHERE CardNo = '0009900203'")
            Cleanup()
        End Try
    End Sub

    ' Extend expiry: the date chosen in the extension dialog becomes the card's expiry, and the
    ' grid shows it once the dialog closes.
    <Fact>
    Public Sub ExtendExpiryUpdatesCard()
        AddTwoCards()
        Try
            Using mb As New MsgBoxAnswerer(), frm = Open(New List(Of String), "0")
                Using OnDialog(Of frmExtension.frmExtDate)(
                    Sub(d)
                        Dim g = Ctl(Of DataGridView)(d, "dgvInfo_ExtDate")
                        g.ClearSelection()
                        ' Only 9900201 is selected, so 9900202 keeps its expired date.
                        g.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value).Trim = "9900201").Selected = True
                        Ctl(Of RadioButton)(d, "rbtnDate_ExtDate").Checked = True
                        ' In date mode, the picker's value becomes the new expiry.
                        Ctl(Of DateTimePicker)(d, "dtpEDate_ExtDate").Value = Extended
                        Ctl(Of Button)(d, "btnSave_ExtDate").PerformClick()
                    End Sub)
                    Click(frm, "tsmiCP_ExtExpDate")
                End Using
                Dim row = Ctl(Of DataGridView)(frm, "dgvCP_Info").Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value).Trim = "9900201")
                ' The cells are joined together, so the date is found in whichever column shows
                ' the expiry.
                Assert.Contains(Extended.ToString("yyyyMMdd"), String.Join("|", row.Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.Value))))
            End Using
            ' Ordered by CardNo: 9900201 holds the new date, and 9900202 still holds the Expired
            ' one.
            Assert.Equal({Extended.ToString("yyyyMMdd"), Expired}, Rows("SELECT ExpiryDate FROM CP_Card WHERE CardNo LIKE '99002%' ORDER BY CardNo").Select(Function(r) r(0)).ToArray())
        Finally
            Cleanup()
        End Try
    End Sub

    ' Opens the bay group dialog from the info tab, answering message boxes with Yes, and runs act
    ' in it. The board with its group button shows only with the bay counter enabled, so the
    ' counter is switched on for the dialog and restored afterwards.
    Private Shared Sub OnBayGroupDialog(ByVal act As Action(Of CarPark.frmPBGrpInfo))
        ' The current setting is read first so that Finally can write it back.
        Dim enabled = Rows("SELECT EnableCPBayCounter FROM SystemInformation")(0)(0)
        Exec("UPDATE SystemInformation SET EnableCPBayCounter = '1'")
        Try
            Using mb As New MsgBoxAnswerer(DialogResult.Yes), frm = Open(New List(Of String), "0")
                InfoTab(frm)
                ' The dialog type is taken from act's parameter, frmPBGrpInfo.
                Using OnDialog(act)
                    Ctl(Of Button)(frm, "btnCPInfo_CfgPB").PerformClick()
                End Using
            End Using
        Finally
            ' Restored even when the dialog code or an assertion fails.
            Exec("UPDATE SystemInformation SET EnableCPBayCounter = '" & enabled & "'")
        End Try
    End Sub

    ' Bay groups: a new group with one car-park unit is stored as CP_Bay_Group (group, unit number).
    <Fact>
    Public Sub BayGroupStoresUnits()
        Cleanup()
        ' Unit 22, stored in CP_Bay_Group as DevUnitNo '22'.
        AddReader("Q02CP2", "22", "03")
        Try
            OnBayGroupDialog(
                Sub(d)
                    CType(Member(d, "tsbtnNew"), ToolStripItem).PerformClick()
                    Ctl(Of TextBox)(d, "txtGrpTag").Text = "Q02GRP"
                    Pick(Ctl(Of ComboBox)(d, "cboDevice"), "Q02CP2")
                    Ctl(Of Button)(d, "btnAddDev").PerformClick()
                    CType(Member(d, "tsbtnSave"), ToolStripItem).PerformClick()
                End Sub)
            ' One row per unit in the group: Q02GRP with unit 22.
            Assert.Equal({"Q02GRP,22"}, Rows("SELECT DevGrpTag, DevUnitNo FROM CP_Bay_Group WHERE DevGrpTag LIKE 'Q02%'").Select(Function(r) String.Join(",", r)).ToArray())
        Finally
            Cleanup()
        End Try
    End Sub

    ' With a group named Default stored, another group picked in the tree is deleted.
    <Fact>
    Public Sub BayGroupDeletesPickedGroupBesideDefault()
        Cleanup()
        AddReader("Q02CP2", "22", "03")
        ' A Default group is inserted only when none exists, and deleted at the end only in that
        ' case, so an existing Default group is kept.
        Dim hadDefault = Rows("SELECT DevGrpTag FROM CP_Bay_Group WHERE DevGrpTag = 'Default'").Count > 0
        If Not hadDefault Then Exec("INSERT INTO CP_Bay_Group (DevGrpTag, DevUnitNo) VALUES ('Default', '22')")
        Exec("INSERT INTO CP_Bay_Group (DevGrpTag, DevUnitNo) VALUES ('Q02GRP', '22')")
        Try
            OnBayGroupDialog(
                Sub(d)
                    Dim tv = Ctl(Of TreeView)(d, "tvPBGrpTag")
                    ' Only top-level nodes are searched for Q02GRP.
                    tv.SelectedNode = tv.Nodes.Cast(Of TreeNode)().First(Function(n) n.Text.Trim = "Q02GRP")
                    CType(Member(d, "tsbtnDelete"), ToolStripItem).PerformClick()
                End Sub)
            ' Checks only that Q02GRP is gone; Default is not checked.
            Assert.Empty(Rows("SELECT DevGrpTag FROM CP_Bay_Group WHERE DevGrpTag = 'Q02GRP'"))
        Finally
            If Not hadDefault Then Exec("DELETE FROM CP_Bay_Group WHERE DevGrpTag = 'Default'")
            Cleanup()
        End Try
    End Sub

    Private Shared Sub AddSwipes()
        ' Each entry is time|code for card 9900201 at device Q02CP3 with DevType '03': an 01 swipe
        ' at 0800, an 02 at 1700 and an 01 at 1800.
        For Each t In {"0800|01", "1700|02", "1800|01"}
            Exec("INSERT INTO TransRecord (TransDate, TransTime, DevType, DevTag, TransCode, TransData, TransPrio, TransUser, TransTSecond) " &
                 "VALUES ('" & Day & "', '" & t.Split("|"c)(0) & "', '03', 'Q02CP3', '" & t.Split("|"c)(1) & "', '9900201', '1', 'Q02S1', '00')")
        Next
    End Sub

    ' Processing a day pairs the car-park in/out swipes: 08:00-17:00 complete, the 18:00 entry incomplete.
    <Fact>
    Public Sub ProcessIncompleteRecordsPairsSwipes()
        AddTwoCards()
        AddSwipes()
        Try
            Using mb As New MsgBoxAnswerer(), frm = Open(New List(Of String), "0")
                InfoTab(frm)
                Using OnDialog(Of CarPark.frmProcessIncompleteRecords)(
                    Sub(d)
                        ' Controls.Find with True also searches nested containers. SetDate puts
                        ' the test day in the calendar.
                        CType(d.Controls.Find("mtcDaily_Date", True)(0), MonthCalendar).SetDate(New Date(2001, 3, 15))
                        Ctl(Of Button)(d, "btnProcess").PerformClick()
                    End Sub)
                    Ctl(Of Button)(frm, "btnCP_IncompProcData_Process_Data").PerformClick()
                End Using
            End Using
            ' The 0800 and 1700 swipes pair into one row with status 0. The 1800 swipe has no
            ' later 02, so its row has no out time and status 1.
            Assert.Equal({"20010315,Q02S1,9900201,00080000,00170000,0", "20010315,Q02S1,9900201,00180000,,1"},
                         Rows("SELECT SDate, StaffNo, CardNo, VInTime, VOutTime, Status FROM CP_IncompProcData WHERE CardNo LIKE '99002%' ORDER BY VInTime").Select(Function(r) String.Join(",", r)).ToArray())
        Finally
            Cleanup()
        End Try
    End Sub

    ' A report whose rows hold a NULL in a column the schema leaves nullable (a card's car, a
    ' transaction's user, an incomplete record's in-time) says so and closes its viewer, instead of
    ' leaving the user with no report and no word.
    <Fact>
    Public Sub ReportThatFailsTellsTheUserAndCloses()
        AddTwoCards()
        ' These inserts give no column list, so the values follow each table's column order. The
        ' NULLs fall in Car2, the transaction user and the in-time.
        Exec("UPDATE CP_Card SET Car2 = NULL WHERE CardNo = '9900201'",
             "INSERT INTO TransRecord VALUES ('" & Day & "', '0900', '03', 'Q02CP3', '01', '9900201', '0', NULL, '00')",
             "INSERT INTO CP_IncompProcData VALUES ('" & Day & "', 'Q02S1', '9900201', NULL, '', '1', '')")
        Try
            Using mb As New MsgBoxAnswerer(), frm = Open(New List(Of String), "0")
                InfoTab(frm)
                ' Every date filter covers the test day, so each report selects the rows that hold
                ' a NULL.
                For Each d In {"dtpCPRpt_ActSelect_SDate", "dtpCPRpt_ActSelect_EDate", "dtpCP_IncompProcData_SDate_F", "dtpCP_IncompProcData_SDate_T"}
                    Ctl(Of DateTimePicker)(frm, d).Value = New Date(2001, 3, 15)
                Next
                ' Indexes 0 to 2 are the cards, activity and incomplete record reports, in the
                ' same order as the messages asserted below.
                For i = 0 To 2
                    Ctl(Of ComboBox)(frm, "cboCPRpt_RptSelect").SelectedIndex = i
                    Ctl(Of Button)(frm, "btnCPRpt_ViewRpt").PerformClick()
                Next
                ' One message per report, in the order the reports were viewed.
                Assert.Equal({"Unable to load the car park cards report", "Unable to load the car park activity report", "Unable to load the CP_IncompProcData report"}, mb.Texts)
            End Using
        Finally
            Cleanup()
        End Try
    End Sub

    ' The three reports open in frmRptViewer_CP with the rows their filters pick: cards, activity, incomplete records.
    <Fact>
    Public Sub ReportsHoldTheirRows()
        AddTwoCards()
        AddSwipes()
        ' One incomplete record for 9900201 on the test day.
        Exec("INSERT INTO CP_IncompProcData VALUES ('" & Day & "', 'Q02S1', '9900201', '00180000', '', '1', '')")
        Dim counts As New List(Of String)
        Try
            Using mb As New MsgBoxAnswerer(), frm = Open(New List(Of String), "0")
                InfoTab(frm)
                Dim d15 = New Date(2001, 3, 15)
                Dim sel = Ctl(Of ComboBox)(frm, "cboCPRpt_RptSelect")
                For i = 0 To 2
                    sel.SelectedIndex = i
                    ' Each report's filter narrows it to the Q02 rows: department Q02 Dept for
                    ' cards, and card 9900201 on the test day for the other two.
                    Select Case i
                        Case 0
                            Ctl(Of CheckBox)(frm, "chkCPRpt_CardRpt_Dept").Checked = True
                            Pick(Ctl(Of ComboBox)(frm, "cboCPRpt_CardRpt_SDept"), "Q02 Dept")
                            Pick(Ctl(Of ComboBox)(frm, "cboCPRpt_CardRpt_EDept"), "Q02 Dept")
                        Case 1
                            Ctl(Of DateTimePicker)(frm, "dtpCPRpt_ActSelect_SDate").Value = d15
                            Ctl(Of DateTimePicker)(frm, "dtpCPRpt_ActSelect_EDate").Value = d15
                            Ctl(Of CheckBox)(frm, "chkCPRpt_CardNo").Checked = True
                            Pick(Ctl(Of ComboBox)(frm, "cboCPRpt_SCardNo"), "9900201")
                            Pick(Ctl(Of ComboBox)(frm, "cboCPRpt_ECardNo"), "9900201")
                        Case 2
                            Ctl(Of DateTimePicker)(frm, "dtpCP_IncompProcData_SDate_F").Value = d15
                            Ctl(Of DateTimePicker)(frm, "dtpCP_IncompProcData_SDate_T").Value = d15
                            Ctl(Of CheckBox)(frm, "chkCP_IncompProcData_CardNo").Checked = True
                            Pick(Ctl(Of ComboBox)(frm, "cboCP_IncompProcData_CardNo_F"), "9900201")
                            Pick(Ctl(Of ComboBox)(frm, "cboCP_IncompProcData_CardNo_T"), "9900201")
                    End Select
                    Using OnDialog(Of CarPark.frmRptViewer_CP)(
                        Sub(v)
                            Dim rv = CType(Member(v, "ReportViewer1"), Microsoft.Reporting.WinForms.ReportViewer)
                            ' The first data source's value is a BindingSource, and its Count is
                            ' the number of rows the report received.
                            Dim src = CType(rv.LocalReport.DataSources(0).Value, BindingSource)
                            counts.Add(rv.LocalReport.ReportEmbeddedResource & "=" & src.Count)
                        End Sub)
                        Ctl(Of Button)(frm, "btnCPRpt_ViewRpt").PerformClick()
                    End Using
                Next
            End Using
            ' Two cards in Q02 Dept, three swipes of 9900201 and one incomplete record.
            Assert.Equal({"CarPark.rptCP_CardCust.rdlc=2", "CarPark.rptActivity.rdlc=3", "CarPark.CP_IncompProcData.rdlc=1"}, counts)
        Finally
            Cleanup()
        End Try
    End Sub
End Class
