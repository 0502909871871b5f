' 001 fCPark, opened as the client's car-park menu opens it (frmMain.2.vb), with its commands
' going to a list instead of the client's QueueCommand.
<Collection("CarParkIMX")>
Public Class CarParkTests

    Private Const MF As String = " WHERE (ControllerType < 'A%') "
    Private Const CP As String = " (ControllerType = '03' OR ControllerType = '06' OR ControllerType = '09') "
    Private Const DevCP As String = " (DevType = '03' OR DevType = '06' OR DevType = '09') "

    Private Shared Function Open(ByVal sent As List(Of String), ByVal cardDigit As String) As CarPark.fCPark
        Dim frm As New CarPark.fCPark With {.DBPath = Server, .CardDigit = cardDigit, .CarPark = New ArrayList,
            .CPersonnel = "Personnel", .CPosition = "Position", .CStaff = "Staff", .CDepartment = "Department",
            .QueuePrioLow = 1, .QueuePrioMed = 3, .QueuePrioHigh = 5, .User = "admin",
            .QueryCtrlType_CP = CP, .QueryDevType_CP = DevCP, .QueryCtrlType_MF = MF, .arrModule = New ArrayList}
        frm.SndCmd = Sub(s) sent.Add(s)
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    Private Shared Sub Click(ByVal frm As Form, ByVal item As String)
        CType(Member(frm, item), ToolStripItem).PerformClick()
        Application.DoEvents()
    End Sub

    ' A click on a grid row, as the user picks a card.
    Private Shared Sub PickRow(ByVal frm As Form, ByVal grid As DataGridView, ByVal i As Integer)
        grid.CurrentCell = grid.Rows(i).Cells(0)
        grid.Rows(i).Selected = True
        CallPrivate(frm, "dgvCP_Info_CellClick", grid, New DataGridViewCellEventArgs(0, i))
    End Sub

    Private Shared Function Cards() As String()
        Return Rows("SELECT CardNo, Car1, Car2, Car3, ParkingLotNo FROM CP_Card WHERE CardNo LIKE '99001%' ORDER BY CardNo").Select(Function(r) String.Join(",", r)).ToArray()
    End Function

    ' Add two cards with cars, see them listed, edit one's cars, delete the other: CP_Card follows,
    ' and the delete removes the card from the car-park unit (CCD).
    <Fact>
    Public Sub AddListEditDeleteCardsWithCars()
        Exec("DELETE FROM CP_Card WHERE CardNo LIKE '99001%'", "DELETE FROM Reader WHERE ReaderTag LIKE 'Q01%'")
        AddReader("Q01CP1", "12", "03")
        Dim sent As New List(Of String)
        Using mb As New MsgBoxAnswerer(DialogResult.Yes), frm = Open(sent, "0")
            For Each c In {"9900101", "9900102"}
                Click(frm, "tsmiCP_AddCard")
                Ctl(Of TextBox)(frm, "txtCP_CardNo").Text = c
                Ctl(Of TextBox)(frm, "txtCP_LotNo").Text = "L" & c.Substring(6)
                For Each car In {"WXA" & c.Substring(6), "WXB" & c.Substring(6)}
                    Ctl(Of TextBox)(frm, "txtCP_CarReg").Text = car
                    Ctl(Of Button)(frm, "btnCP_CardAddCar").PerformClick()
                Next
                Click(frm, "tsbtnCP_Save")
            Next
            Assert.Equal({"9900101,WXA1,WXB1,,L1", "9900102,WXA2,WXB2,,L2"}, Cards())
            Dim grid = Ctl(Of DataGridView)(frm, "dgvCP_Info")
            Dim listed = grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells(0).Value.ToString).ToList()
            Assert.Contains("9900101", listed)
            Assert.Contains("9900102", listed)

            ' edit 9900101: drop its first car, add another
            PickRow(frm, grid, listed.IndexOf("9900101"))
            Click(frm, "tsmiCP_EditCard")
            Dim cars = Ctl(Of ListBox)(frm, "lboCP_CarReg")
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
            Assert.Contains("3,012CCD9900102", sent)
        End Using
    End Sub

    ' Upload: the dialog fCPark opens sends each card's CCA (expiry the day before, yyMMdd) and its
    ' APB reset (CAE) to the ticked CPA300 unit through fCPark's SndCmd.
    <Fact>
    Public Sub UploadSendsCcaAndCaeToCarParkUnit()
        Exec("DELETE FROM CP_Card WHERE CardNo LIKE '99001%'", "DELETE FROM Reader WHERE ReaderTag LIKE 'Q01%'",
             "DELETE FROM Accessibility WHERE AccTag = 'Q01ACC'", "DELETE FROM ReaderTimezone WHERE ReaderTag LIKE 'Q01%'")
        AddReader("Q01CP2", "13", "03")
        AddCardHolder("9900111", "Q01S1", "Holder One", "Q01ACC")
        Exec("INSERT INTO Accessibility (AccTag, DoorTag, SetNo, Description) VALUES ('Q01ACC', 'Q01CP2', '01', '')",
             "INSERT INTO ReaderTimezone (ReaderTag, SetNo, TZTag) VALUES ('Q01CP2', '01', 'FreeAccTZ')",
             "INSERT INTO CP_Card (CardNo, StartDate, ExpiryDate, Car1, Car2, Car3, ParkingLotNo, SendBit, Description, SkipAPB, Blocked) " &
             "VALUES ('9900111', '20240101', '20300301', 'WXD1', '', '', '', '0', '', '1', '0')")
        Dim digit = Rows("SELECT CardNumberDigit FROM SystemInformation")(0)(0)
        Dim card = If(digit = "1", Convert.ToInt64("9900111").ToString("X").PadLeft(6, "0"c), "9900111")
        Dim sent As New List(Of String)
        Using mb As New MsgBoxAnswerer(), frm = Open(sent, "0")
            Using OnDialog(Of CarPark.frmDownload_CPCard)(
                Sub(d)
                    Dim readers = Ctl(Of CheckedListBox)(d, "clbDL_CPCard_Readers")
                    readers.SetItemChecked(readers.Items.IndexOf("Q01CP2"), True)
                    Ctl(Of RadioButton)(d, "rdoDL_CPCard_Upload").Checked = True
                    Ctl(Of ComboBox)(d, "cboDL_CPCard_Options").SelectedIndex = 0
                    readers.SetItemChecked(readers.Items.IndexOf("Q01CP2"), True)
                    Ctl(Of Button)(d, "btnDL_CPCard_Send").PerformClick()
                End Sub)
                Click(frm, "tsbtnCP_Upload")
            End Using
        End Using
        Assert.Contains("3,013CCA" & card & "30022800", sent)
        Assert.Contains("3,013CAE" & card & "03", sent)
    End Sub

    ' Batch delete: the cards moved to the removal list are deleted from CP_Card and from every
    ' car-park unit, with the card number in hex when the system uses hex card numbers.
    <Fact>
    Public Sub BatchDeleteSendsHexCardNumber()
        Exec("DELETE FROM CP_Card WHERE CardNo LIKE '99001%'", "DELETE FROM Reader WHERE ReaderTag LIKE 'Q01%'")
        AddReader("Q01CP3", "14", "03")
        AddCardHolder("9900121", "Q01S2", "Holder Two", "")
        Exec("INSERT INTO CP_Card (CardNo, StartDate, ExpiryDate, Car1, Car2, Car3, ParkingLotNo, SendBit, Description, SkipAPB, Blocked) " &
             "VALUES ('9900121', '20240101', '20300101', 'WXE1', '', '', '', '0', '', '0', '0')")
        Dim sent As New List(Of String)
        Using mb As New MsgBoxAnswerer(DialogResult.Yes), frm = Open(sent, "1")
            Using OnDialog(Of CarPark.frmDelCPCard)(
                Sub(d)
                    Dim g = Ctl(Of DataGridView)(d, "dgvActualCP_Info")
                    g.CurrentCell = g.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value).Trim = "9900121").Cells(0)
                    CallPrivate(d, "PicMoveOneToBtm_Click", d, EventArgs.Empty)
                    Ctl(Of Button)(d, "BtnCP_DelCards").PerformClick()
                End Sub)
                Click(frm, "tsbtnCP_BatchDel")
            End Using
        End Using
        Assert.Contains("3,014CCD" & Convert.ToInt64("9900121").ToString("X").PadLeft(6, "0"c), sent)
        Assert.Empty(Cards())
    End Sub

    ' Bay counter: with 50 bays, 10 reserved (CP_Info), in/out counts from the live monitor show the
    ' bays left; any exceeded bay shows none left.
    <Fact>
    Public Sub BayCounterFollowsUsedAndExceeded()
        Exec("DELETE FROM CP_Info", "INSERT INTO CP_Info (DevGrpTag, Total_CarPark, Reserved, CurrentIn, Exceeded) VALUES ('Default', '50', '10', '0', '0')")
        Dim sent As New List(Of String)
        Using mb As New MsgBoxAnswerer(), frm = Open(sent, "0")
            Dim tabs = Ctl(Of TabControl)(frm, "tabCPark")
            tabs.SelectedTab = CType(Member(frm, "tpgCP_Info"), TabPage)
            Application.DoEvents()
            Dim left = Ctl(Of TextBox)(frm, "txtCPInfo_PBaysLeft")
            frm.UpdatePB(12, 0)
            Assert.Equal("28", left.Text)
            frm.UpdatePB(40, 2)
            Assert.Equal("0", left.Text)
        End Using
    End Sub
End Class
