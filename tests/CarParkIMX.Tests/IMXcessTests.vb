' 002 fIMXcessModule, opened as 026 frmCards' "Issue Card" opens it; the encoder stand-in holds
' the card whose serial number is in EncoderCard.txt beside the program.
<Collection("CarParkIMX")>
Public Class IMXcessTests

    ''' <summary>
    ''' The card file sits beside the test assembly. Deleting it empties the encoder, and writing a
    ''' serial into it inserts a card.
    ''' </summary>
    Private Shared ReadOnly CardFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "EncoderCard.txt")

    Private Shared Function Open() As IMXcessModule.fIMXcessModule
        ' Opens logged in as admin; OpenAs then switches to the test user.
        Dim frm As New IMXcessModule.fIMXcessModule With {.DBPath = Server, .CurrentLoginUser = "admin"}
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ' No card in the encoder: Read shows the driver's "card not found" text and lists nothing.
    <Fact>
    Public Sub ReadWithNoCardGivesCardNotFound()
        ' No file means no card in the encoder.
        File.Delete(CardFile)
        Using mb As New MsgBoxAnswerer(), frm = Open()
            Ctl(Of Button)(frm, "btnView_Read").PerformClick()
            Assert.Contains("Error: Card not found. Please insert a card into the card encoder", mb.Texts)
            Assert.Empty(Ctl(Of ListBox)(frm, "lstView_CardInfo").Items)
        End Using
    End Sub

    ' A blank card in the encoder: Read lists its number and that it is empty, and no record of it.
    <Fact>
    Public Sub ReadBlankCardListsNumberAndNoRecord()
        ' A serial number followed by a line feed, the same shape that Insert writes.
        File.WriteAllText(CardFile, "305419896" & vbLf)
        Using mb As New MsgBoxAnswerer(), frm = Open()
            Ctl(Of Button)(frm, "btnView_Read").PerformClick()
            Dim info = Ctl(Of ListBox)(frm, "lstView_CardInfo").Items.Cast(Of Object).Select(Function(o) o.ToString).ToList()
            Assert.StartsWith("Card No: ", info(0))
            ' At least the number line and the line saying the card is empty.
            Assert.True(info.Count >= 2)
            Assert.Contains("No records are found in the database", Ctl(Of ListBox)(frm, "lstView_DBInfo").Items.Cast(Of Object).Select(Function(o) o.ToString))
            ' A blank card is read without any message box.
            Assert.Empty(mb.Texts)
        End Using
    End Sub

    ' ---- Cards of this class: serial &H10F9E0nn in the encoder gives card number &H9E0nn (20-bit).
    Private Const User As String = "imxtest"

    Private Shared Function CardNo(ByVal n As Integer) As String
        ' n = 1 gives &H9E001, which is 647169, formatted to six digits as '647169'.
        Return (&H9E000 + n).ToString("000000")
    End Function

    Private Shared Sub Insert(ByVal n As Integer)
        ' The serial is written in decimal: n = 1 writes 284811265, which is &H10F9E001. Its low
        ' 20 bits are &H9E001, which is CardNo(1).
        File.WriteAllText(CardFile, (&H10F9E000 + n).ToString & vbLf)
    End Sub

    Private Shared Function Yes() As MsgBoxAnswerer
        ' Thirty Yes results instead of one, for tests that issue several cards through one form.
        Return New MsgBoxAnswerer(Enumerable.Repeat(DialogResult.Yes, 30).ToArray())
    End Function

    ' Card n held by staff IMXT_n ("IMX Tester n"), registered with a serial; mgmt: a management card.
    Private Shared Sub AddCard(ByVal n As Integer, Optional ByVal mgmt As Boolean = False)
        ' Uses access tag IMXT_ACC, which AddUserCards binds to a door.
        AddCardHolder(CardNo(n), "IMXT_" & n, "IMX Tester " & n, "IMXT_ACC")
        ' The serial row is deleted before the insert, so a rerun still leaves only one. It is
        ' stored as eight hex digits, '10F9E001' for n = 1.
        Exec("UPDATE Cards SET PIN = '4321', IMX_Mgmt = '" & If(mgmt, "1", "0") & "' WHERE CardNo = '" & CardNo(n) & "'",
             "DELETE FROM IMX_CardSerial WHERE CardNo = '" & CardNo(n) & "'",
             "INSERT INTO IMX_CardSerial (CardNo, CardSerialNo) VALUES ('" & CardNo(n) & "', '" & (&H10F9E000 + n).ToString("X8") & "')")
    End Sub

    Private Shared Sub CleanUp()
        ' The IMX tables are cleared first, because this subquery finds the cards through Cards
        ' rows that the next Exec deletes.
        Dim cards = "SELECT CardNo FROM Cards WHERE StaffNo LIKE 'IMXT%'"
        For Each t In {"IMX_Cards", "IMX_BlockCards", "IMX_CardsHistory", "IMX_FlrSelection", "IMX_CardSerial"}
            Exec("DELETE FROM " & t & " WHERE CardNo IN (" & cards & ")")
        Next
        Exec("DELETE FROM Cards WHERE StaffNo LIKE 'IMXT%'", "DELETE FROM Personnel WHERE StaffNo LIKE 'IMXT%'",
             "DELETE FROM FlrSelection WHERE FlrSelTag LIKE 'IMXT%'", "DELETE FROM Accessibility WHERE AccTag LIKE 'IMXT%'",
             "DELETE FROM Reader WHERE ReaderTag LIKE 'IMXT%'", "DELETE FROM ReaderTimer WHERE ReaderTag LIKE 'IMXT%'",
             "DELETE FROM ReaderTimezone WHERE ReaderTag LIKE 'IMXT%'", "DELETE FROM Timer WHERE TimerTag LIKE 'IMXT%'",
             "DELETE FROM Timezone WHERE TZTag LIKE 'IMXT%'", "DELETE FROM Position WHERE PostTag LIKE 'IMXT%'",
             "DELETE FROM Department WHERE DeptTag LIKE 'IMXT%'", "DELETE FROM AuditTrail WHERE SystemUser = '" & User & "'")
        ' Leaves the encoder empty for the next test.
        File.Delete(CardFile)
    End Sub

    Private Shared Function OpenAs() As IMXcessModule.fIMXcessModule
        Dim frm = Open()
        ' Set after Show, so the form loads as admin while the test's issues, recycles and audit
        ' rows carry imxtest. CleanUp removes that user's AuditTrail rows.
        frm.CurrentLoginUser = User
        Return frm
    End Function

    Private Shared Sub Tab(ByVal frm As Form, ByVal i As Integer)
        ' Tab indexes as the tests use them: 0 read, 1 user card, 2 management, 3 reports, 4
        ' settings.
        Ctl(Of TabControl)(frm, "tclIMXcess").SelectedIndex = i
        Application.DoEvents()
    End Sub

    Private Shared Function ReadCard(ByVal frm As Form) As List(Of String)
        Tab(frm, 0)
        Ctl(Of Button)(frm, "btnView_Read").PerformClick()
        ' Returns all lines of the card info list, in order.
        Return Ctl(Of ListBox)(frm, "lstView_CardInfo").Items.Cast(Of Object).Select(Function(o) o.ToString).ToList()
    End Function

    Private Shared Sub IssueUser(ByVal frm As Form, ByVal n As Integer)
        ' The card goes in first, so the encoder holds the same card the search finds.
        Insert(n)
        Tab(frm, 1)
        Ctl(Of TextBox)(frm, "txtUser_Search").Text = CardNo(n)
        Ctl(Of Button)(frm, "btnUser_Search").PerformClick()
        ' Column 0 of the user grid holds the card number.
        SelectRow(frm, "dgvUser", 0, CardNo(n))
        Ctl(Of Button)(frm, "btnUser_Issue").PerformClick()
    End Sub

    ' User cards n: floors 1 and 3, door unit 2 in set 1.
    Private Shared Sub AddUserCards(ByVal ParamArray ns() As Integer)
        ' A door unit 02 for the IMXT_ACC set below.
        Kit.AddReader("IMXT_Door", "02", "A1")
        ' Flr01 is '1010' followed by 28 zeros, 32 places in all. Places 1 and 3 hold '1', which
        ' reads back as 'Card Floor Selection : 1, 3'.
        Exec("DELETE FROM FlrSelection WHERE FlrSelTag = 'IMXT_FS'", "DELETE FROM Accessibility WHERE AccTag = 'IMXT_ACC'",
             "INSERT INTO FlrSelection (FlrSelTag, Flr01, Flr02, Flr03, Flr04) VALUES ('IMXT_FS', '1010" & New String("0"c, 28) & "', '', '', '')",
             "INSERT INTO Accessibility (AccTag, DoorTag, SetNo, Description) VALUES ('IMXT_ACC', 'IMXT_Door', '1', '')")
        For Each n In ns
            AddCard(n)
            ' Each card gets the floor set IMXT_FS.
            Exec("INSERT INTO IMX_FlrSelection (CardNo, FlrSelTag) VALUES ('" & CardNo(n) & "', 'IMXT_FS')")
        Next
    End Sub

    ' Two user cards issued from the User Card tab (the card found by Search, the same card in the
    ' encoder): each is written and read back with its expiry, PIN, floors and doors, and saved as "CG".
    <Fact>
    Public Sub IssueTwoUserCardsAndReadThemBack()
        Try
            AddUserCards(1, 2)
            Using mb = Yes(), frm = OpenAs()
                For Each n In {1, 2}
                    ' Each pass inserts card n, issues it and reads it back from the encoder.
                    IssueUser(frm, n)
                    Assert.Contains("Issued IMXcess user card for <" & CardNo(n) & "> successful", mb.Texts)
                    Dim info = ReadCard(frm)
                    ' The first seven lines of the read are compared exactly.
                    Assert.Equal({"Card No: " & CardNo(n), "User Card", "Card Expiry Date : 31-Dec-2099", "Card Expiry Time : 11:59", "Card PIN : 4321", "Card Floor Selection : 1, 3", "Card Accessibility : "}, info.Take(7))
                    Assert.Contains("Dev_01 : 02    Dev_02 : 01", info)
                    ' Exactly one IMX_Cards row per issued card.
                    Assert.Equal("CG", Rows("SELECT Card_Type FROM IMX_Cards WHERE CardNo = '" & CardNo(n) & "'").Single()(0))
                Next
            End Using
        Finally
            CleanUp()
        End Try
    End Sub

    ' Search by a holder's name (as the search box offers it) lists that holder's card only.
    <Fact>
    Public Sub SearchByNameListsThatHoldersCard()
        Try
            AddUserCards(3, 4)
            Using mb = Yes(), frm = OpenAs()
                Tab(frm, 1)
                ' The name as the search box offers it, without the card number part.
                Ctl(Of TextBox)(frm, "txtUser_Search").Text = "IMX Tester 4"
                Ctl(Of Button)(frm, "btnUser_Search").PerformClick()
                Dim grid = Ctl(Of DataGridView)(frm, "dgvUser")
                Assert.Equal(1, grid.RowCount)
                Assert.Equal(CardNo(4), CStr(grid(0, 0).Value))
            End Using
        Finally
            CleanUp()
        End Try
    End Sub

    ' The card list tab shown again offers each card once in the search box's suggestions.
    <Fact>
    Public Sub CardTabShownAgainOffersEachCardOnce()
        Try
            AddUserCards(5)
            Using mb = Yes(), frm = OpenAs()
                ' Leaving the card tab and coming back runs the tab's show code twice; the
                ' suggestions must not gain copies.
                Tab(frm, 1) : Tab(frm, 0) : Tab(frm, 1)
                Dim offered = Ctl(Of TextBox)(frm, "txtUser_Search").AutoCompleteCustomSource.Cast(Of String).ToList()
                ' A suggestion is the card number, ' | ' and the holder's name.
                Assert.Single(offered.Where(Function(s) s = CardNo(5) & " | IMX Tester 5"))
                Assert.Equal(offered.Distinct().Count(), offered.Count)
            End Using
        Finally
            CleanUp()
        End Try
    End Sub

    Private Shared Sub IssueMgmt(ByVal frm As Form, ByVal radio As String, ByVal n As Integer)
        Insert(n)
        Tab(frm, 2)
        Dim rb = Ctl(Of RadioButton)(frm, radio)
        ' Unchecked and then checked again, so the change handler runs even when the same radio
        ' button stayed checked from the last pass.
        rb.Checked = False
        rb.Checked = True
        Ctl(Of TextBox)(frm, "txtMgmt_IssueTo").Text = "IMX Tester " & n
        ' The selected user is set directly on the form, alongside the name typed in the box.
        CType(frm, IMXcessModule.fIMXcessModule).SelectedUserID = "IMXT_" & n
    End Sub

    ' Authorization, security and unblock-all cards: each management card is written, reads back as
    ' its type and is saved with its code.
    <Fact>
    Public Sub IssueManagementCards()
        Try
            Using mb = Yes(), frm = OpenAs()
                ' Each tuple holds: card number n, radio button, the word in the success message,
                ' the type line of the read, and the Card_Type code.
                For Each c In {Tuple.Create(11, "rbtnMgmt_Authorization", "Authorization", "Authorize Card", "CA"),
                               Tuple.Create(12, "rbtnMgmt_Security", "Security", "Security Card", "CS"),
                               Tuple.Create(13, "rbtnMgmt_UnblockAll", "Unblock All", "Unblocking All Card", "CZ")}
                    AddCard(c.Item1, True)
                    IssueMgmt(frm, c.Item2, c.Item1)
                    Ctl(Of Button)(frm, "btnMgmt_IssueTo").PerformClick()
                    Assert.Contains("Issue " & c.Item3 & " card successful", mb.Texts)
                    ' A management card reads back as just two lines.
                    Assert.Equal({"Card No: " & CardNo(c.Item1), c.Item4}, ReadCard(frm))
                    Assert.Equal(c.Item5, Rows("SELECT Card_Type FROM IMX_Cards WHERE CardNo = '" & CardNo(c.Item1) & "'").Single()(0))
                Next
            End Using
        Finally
            CleanUp()
        End Try
    End Sub

    ' A programming card for a device carries its lock release time, timer sets (reader timer set 3 =
    ' set 1) and timezone sets (the day timers as set codes) in the layout the Read display shows.
    <Fact>
    Public Sub ProgrammingCardReadsBackTimersAndTimezones()
        Try
            AddCard(14, True)
            Kit.AddReader("IMXT_Dev", "03", "A1")
            ' Reader timer set 03 is IMXT_T1 (0800 to 1700) and set 02 is IMXT_T0. The timezone
            ' uses T1 Monday to Friday and T0 for Saturday, Sunday and holidays, so those days
            ' read back as set codes 03 and 02.
            Exec("UPDATE Reader SET LockReleaseTime = '07' WHERE ReaderTag = 'IMXT_Dev'",
                 "INSERT INTO Timer (TimerTag, StartTime01, EndTime01, StartTime02, EndTime02, StartTime03, EndTime03, StartTime04, EndTime04) VALUES ('IMXT_T1', '0800', '1700', '', '', '', '', '', '')",
                 "INSERT INTO ReaderTimer (RdrTmrSetNo, ReaderTag, TimerTag) VALUES ('03', 'IMXT_Dev', 'IMXT_T1')",
                 "INSERT INTO ReaderTimer (RdrTmrSetNo, ReaderTag, TimerTag) VALUES ('02', 'IMXT_Dev', 'IMXT_T0')",
                 "INSERT INTO Timezone (TZTag, MonTmr, TueTmr, WedTmr, ThuTmr, FriTmr, SatTmr, SunTmr, HolTmr) VALUES ('IMXT_TZ', 'IMXT_T1', 'IMXT_T1', 'IMXT_T1', 'IMXT_T1', 'IMXT_T1', 'IMXT_T0', 'IMXT_T0', 'IMXT_T0')",
                 "INSERT INTO ReaderTimezone (ReaderTag, SetNo, TZTag) VALUES ('IMXT_Dev', '03', 'IMXT_TZ')")
            Using mb = Yes(), frm = OpenAs()
                IssueMgmt(frm, "rbtnMgmt_Programming", 14)
                ' The device is picked by its tag in the programming device list.
                Ctl(Of ComboBox)(frm, "cboMgmt_PrgDev").SelectedItem = "IMXT_Dev"
                Ctl(Of Button)(frm, "btnMgmt_IssueTo").PerformClick()
                Assert.Contains("Issue Programming card successful", mb.Texts)
                Dim info = ReadCard(frm)
                Assert.Equal("Programming Card", info(1))
                Assert.Contains("Lock Release Time : 07", info)
                Assert.Contains("Timer Set 1 : Start Interval <0800> End Interval <1700>", info)
                ' No reader timer is stored as set 8, and that set reads back as zeros.
                Assert.Contains("Timer Set 8 : Start Interval <0000> End Interval <0000>", info)
                Assert.Contains("Timezone Set 1 : Mon - 03  Tue - 03  Wed - 03  Thu - 03  Fri - 03  Sat - 02 Sun - 02  Hol - 02", info)
                ' A programming card is saved as 'CP'.
                Assert.Equal("CP", Rows("SELECT Card_Type FROM IMX_Cards WHERE CardNo = '" & CardNo(14) & "'").Single()(0))
            End Using
        Finally
            CleanUp()
        End Try
    End Sub

    ' Picks the row as a user's click does: the clicked cell becomes current (the form is shown and
    ' the grid's tab selected). Under Mono this raises SelectionChanged first with no cell selected,
    ' then with the row selected.
    Private Shared Sub SelectRow(ByVal frm As Form, ByVal name As String, ByVal col As Integer, ByVal value As String)
        Dim grid = Ctl(Of DataGridView)(frm, name)
        ' First throws if no row holds the value, so a missing card fails here.
        Dim row = grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(col).Value) = value)
        ' Only the current cell is set; the grid's own selection handling does the rest once
        ' messages are handled.
        grid.CurrentCell = row.Cells(col)
        Application.DoEvents()
    End Sub

    ' A block card takes an issued card to the blocked list; an unblock card brings it back and
    ' records the unblocking in its history.
    <Fact>
    Public Sub BlockAndUnblockACard()
        Try
            AddCard(21) : AddCard(22, True) : AddCard(23, True)
            ' Card 21 goes straight into IMX_Cards as an issued 'CG' card. The insert has no
            ' column list, so the values follow the table's order.
            Exec("INSERT INTO IMX_Cards VALUES ('" & Now.ToString("yyyyMMdd") & "', '0900', 'CG', '" & CardNo(21) & "', 'IMXT_21', '', '" & User & "')")
            Using mb = Yes(), frm = OpenAs()
                IssueMgmt(frm, "rbtnMgmt_Block", 22)
                ' Column 3 of the block grid holds the card number; the unblock grid keeps it in
                ' column 5.
                SelectRow(frm, "dgvBlock", 3, CardNo(21))
                Ctl(Of TextBox)(frm, "txtBlock_IssueTo").Text = "IMX Tester 22"
                Ctl(Of Button)(frm, "btnBlock_IssueTo").PerformClick()
                Assert.Contains("Issue Block card successful", mb.Texts)
                Assert.Single(Rows("SELECT CardNo FROM IMX_BlockCards WHERE CardNo = '" & CardNo(21) & "'"))
                Assert.Empty(Rows("SELECT CardNo FROM IMX_Cards WHERE CardNo = '" & CardNo(21) & "'"))
                ' The third read line shows the blocked card's serial as eight hex digits: 21 is
                ' &H15, so the serial is '10F9E015'.
                Assert.Equal("Card No. to Block : " & (&H10F9E000 + 21).ToString("X8"), ReadCard(frm)(2))

                IssueMgmt(frm, "rbtnMgmt_Unblock", 23)
                SelectRow(frm, "dgvUnblock", 5, CardNo(21))
                Ctl(Of TextBox)(frm, "txtUnblock_IssueTo").Text = "IMX Tester 23"
                Ctl(Of Button)(frm, "btnUnblock_IssueTo").PerformClick()
                Assert.Contains("Issue Unblock card successful", mb.Texts)
                Assert.Empty(Rows("SELECT CardNo FROM IMX_BlockCards WHERE CardNo = '" & CardNo(21) & "'"))
                Assert.Equal("CG", Rows("SELECT Card_Type FROM IMX_Cards WHERE CardNo = '" & CardNo(21) & "'").Single()(0))
                Assert.Equal(User, Rows("SELECT Unblocked_By FROM IMX_CardsHistory WHERE CardNo = '" & CardNo(21) & "'").Single()(0))
            End Using
        Finally
            CleanUp()
        End Try
    End Sub

    ' Recycling an issued user card clears the card and moves its record to history, where the
    ' history lookup finds it and no other card.
    <Fact>
    Public Sub RecycleAnIssuedCard()
        Try
            AddUserCards(31)
            Using mb = Yes(), frm = OpenAs()
                IssueUser(frm, 31)
                ReadCard(frm)
                ' Clear Info works on the card just read, which is the one issued above.
                Ctl(Of Button)(frm, "btnView_ClearInfo").PerformClick()
                Assert.Contains("Recycle card successful", mb.Texts)
                Assert.Empty(Rows("SELECT CardNo FROM IMX_Cards WHERE CardNo = '" & CardNo(31) & "'"))
                Assert.Equal(User, Rows("SELECT Recycled_By FROM IMX_CardsHistory WHERE CardNo = '" & CardNo(31) & "'").Single()(0))
                ' The private check is called with 0 as its second argument. Card 32 was never
                ' added, so only 31 is found.
                Assert.Equal({True, False}, {CardNo(31), CardNo(32)}.Select(Function(c) CBool(CallPrivate(frm, "IsCardInHistory", c, 0))))
                ' After the recycle, the encoder card reads back as empty.
                Assert.Equal("Empty Card", ReadCard(frm)(1))
            End Using
        Finally
            CleanUp()
        End Try
    End Sub

    ' The customer code is kept encrypted (3DES) in IMXcessConfig.xml; Restore Default gives 999999.
    <Fact>
    Public Sub ChangeAndRestoreCustomerCode()
        Dim cfg = Path.Combine(Application.StartupPath, "IMXcessConfig.xml")
        ' Holds Nothing when the file doesn't exist, and then nothing is written back in Finally.
        Dim saved = If(File.Exists(cfg), File.ReadAllText(cfg), Nothing)
        Try
            Using mb = Yes(), frm = OpenAs()
                Tab(frm, 4)
                Dim code = Ctl(Of TextBox)(frm, "txtSettings_CustCode")
                code.Text = "246810"
                Ctl(Of Button)(frm, "btnSettings_Set").PerformClick()
                Dim stored = System.Xml.Linq.XDocument.Load(cfg).Descendants("CustomerCode").Single().Value
                ' The stored text differs from what was typed, and EncryptionLib turns it back
                ' into what was typed.
                Assert.NotEqual("246810", stored)
                Assert.Equal("246810", New EncryptionLib().DecryptString(stored))
                Ctl(Of Button)(frm, "btnSettings_Restore").PerformClick()
                Assert.Equal("999999", code.Text)
                Assert.Equal("999999", New EncryptionLib().DecryptString(System.Xml.Linq.XDocument.Load(cfg).Descendants("CustomerCode").Single().Value))
                ' One audit row for Set and one for Restore Default.
                Assert.Equal(2, Rows("SELECT Description FROM AuditTrail WHERE SystemUser = '" & User & "'").Count)
            End Using
        Finally
            If saved IsNot Nothing Then File.WriteAllText(cfg, saved)
            CleanUp()
        End Try
    End Sub

    ' Each of the six reports opens the viewer with this class's rows in its table.
    <Fact>
    Public Sub SixReportsHoldTheRows()
        ' Today's date, used in the rows inserted below.
        Dim today = Now.ToString("yyyyMMdd")
        Try
            ' Card 44 is a user card with floors and an access tag; 45 is a management card.
            AddUserCards(44) : AddCard(45, True)
            Exec("INSERT INTO Position (PostTag, PostDesc) VALUES ('IMXT_P', 'Tester')", "INSERT INTO Department (DeptTag, DeptDesc) VALUES ('IMXT_D', 'Tests')",
                 "UPDATE Personnel SET PostTag = 'IMXT_P', DeptTag = 'IMXT_D' WHERE StaffNo = 'IMXT_44'",
                 "INSERT INTO IMX_Cards VALUES ('" & today & "', '0900', 'CG', '" & CardNo(44) & "', 'IMXT_44', '', '" & User & "')",
                 "INSERT INTO IMX_BlockCards VALUES ('" & today & "', '1000', '" & today & "', '0900', 'CG', '" & CardNo(44) & "', 'IMXT_44', '" & User & "', '" & User & "')",
                 "INSERT INTO IMX_CardsHistory VALUES ('" & today & "', '0900', 'CG', '" & CardNo(44) & "', 'IMXT_44', '" & User & "', '" & today & "', '1100', '" & User & "', '', '', '', '', '', '', '')")
            Using mb = Yes(), frm = OpenAs()
                Tab(frm, 3)
                For i = 0 To 5
                    Ctl(Of ComboBox)(frm, "cboReport_Type").SelectedIndex = i
                    Application.DoEvents()
                    ' Report 5 takes a card range, from card 44 to card 45.
                    If i = 5 Then
                        Ctl(Of ComboBox)(frm, "cboReport_CardNoFrom").SelectedItem = CardNo(44)
                        Ctl(Of ComboBox)(frm, "cboReport_CardNoTo").SelectedItem = CardNo(45)
                    End If
                    Dim rows As New List(Of String)
                    Using OnDialog(Of IMXcessModule.fRptViewer)(Sub(v)
                                                                     ' the report is filled on Shown, which may come after the first tick
                                                                     Dim lr = Member(v, "rvwIMXcessModule").LocalReport
                                                                     Dim until = Now.AddSeconds(5)
                                                                     ' Pumps messages for at most five seconds; if no
                                                                     ' data source has come by then, the DataSources(0)
                                                                     ' below fails.
                                                                     While lr.DataSources.Count = 0 AndAlso Now < until
                                                                         Application.DoEvents()
                                                                     End While
                                                                     Dim t As DataTable = lr.DataSources(0).Value
                                                                     rows.AddRange(t.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)))
                                                                 End Sub)
                        Ctl(Of Button)(frm, "btnReport_Display").PerformClick()
                    End Using
                    ' Report 4 must show card 45, the management card; every other report must
                    ' show card 44.
                    Dim card = CardNo(If(i = 4, 45, 44))
                    ' On failure, the message lists the report index and its rows.
                    Assert.True(rows.Any(Function(r) r.Contains(card)), "report " & i & ": " & String.Join(" / ", rows))
                Next
            End Using
        Finally
            CleanUp()
        End Try
    End Sub
End Class
