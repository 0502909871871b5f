' The car-park card screen's own routines that its toolbar, grid, search and extension code call:
' load, list, show, add/edit (save), delete, the change check before cancel, and the command
' pass-through for the upload dialog.
Partial Public Class fCPark

    ''' <summary>
    ''' Load runs in a set order. It points the SQL helper at DBPath, fills the controls, clears
    ''' SearchCar so the first listing has no filter, and fills the grid, which selects and shows a
    ''' row. It then applies mode D and calls the info-tab handler directly, so the bay figures also
    ''' load when that tab is already selected at start.
    ''' </summary>
    Private Sub fCPark_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        SQL.DBServer = DBPath
        PopulateControls()
        SearchCar = Nothing
        PopulateDataGrid(SearchCar)
        SetCardsControls(fModeDef)
        EnablePBBoard()
        tabCPark_SelectedIndexChanged(tabCPark, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Builds the connection string used by the direct SqlConnection calls in SaveCPData and
    ''' DeleteCPCard, aimed at the same DBPath server the SQL helper uses.
    ''' </summary>
    Private Function CPConnStr() As String
        Return "SERVER=" & DBPath & ";DATABASE=VelraVik;User ID=LORVARENSol08;Password=<SERVICE_LOGIN_PASSWORD>;Trusted_Connection=FALSE;Persist Security Info=False"
    End Function

    ''' <summary>Lists the car-park cards (with holder, department, lot and cars); sWhere is a search filter or Nothing.</summary>
    Friend Sub PopulateDataGrid(ByVal sWhere As String)
        Dim ds As New DataSet
        ' sWhere is placed between the joins and ORDER BY, so it must begin with WHERE. Nothing
        ' concatenates as empty and lists every card. The code below reads columns by position: 0
        ' card, 1 name, 3 lot, 4-6 cars.
        Dim strSQL As String = "SELECT CP_Card.CardNo, Personnel.Name, Department.DeptDesc, CP_Card.ParkingLotNo, " & _
            "CP_Card.Car1, CP_Card.Car2, CP_Card.Car3, CP_Card.StartDate, CP_Card.ExpiryDate, CP_Card.Description " & _
            "FROM CP_Card LEFT JOIN Cards ON CP_Card.CardNo = Cards.CardNo " & _
            "LEFT JOIN Personnel ON Cards.StaffNo = Personnel.StaffNo " & _
            "LEFT JOIN Department ON Personnel.DeptTag = Department.DeptTag " & sWhere & " ORDER BY CP_Card.CardNo"
        ' SearchCar keeps the last filter so save and delete can reload the same filtered view.
        SearchCar = sWhere
        Try
            SQL.DBServer = DBPath
            If Not SQL.ExecuteSQLTable(strSQL, ds) Then
                LOG.WriteErrLog(0, "fCPark - PopulateDataGrid : Failed to retrieve info from CP_Card table <" & strSQL & ">")
                Exit Sub
            End If
            ' Reads the last table of the DataSet.
            Dim tbl As DataTable = ds.Tables(ds.Tables.Count - 1)
            Dim lots As New ArrayList, names As New ArrayList, cards As New ArrayList
            TotalCars = 0
            For Each r As DataRow In tbl.Rows
                For Each c As DataColumn In tbl.Columns
                    ' Trims every cell in place, so a blank car column compares equal to "" in the
                    ' count below.
                    r(c) = Trim(r(c).ToString)
                Next
                ' Counts the non-empty Car1-Car3 columns over all rows. Ten cards with two cars
                ' each give TotalCars 20.
                For i As Integer = 4 To 6
                    If r(i).ToString <> "" Then TotalCars += 1
                Next
                ' Every row adds a card number, but rows without a holder name or lot add nothing
                ' to aName or aCarLot. Duplicates are kept.
                cards.Add(r(0).ToString)
                If r(1).ToString <> "" Then names.Add(r(1).ToString)
                If r(3).ToString <> "" Then lots.Add(r(3).ToString)
            Next
            aCardNo = CType(cards.ToArray(GetType(String)), String())
            aName = CType(names.ToArray(GetType(String)), String())
            aCarLot = CType(lots.ToArray(GetType(String)), String())
            NoAutoComplete = False
            dgvCP_Info.DataSource = tbl
            ' Renaming by position after binding changes the grid headers, so these indexes must
            ' follow the SELECT order.
            tbl.Columns(0).ColumnName = "Card No"
            tbl.Columns(1).ColumnName = CPersonnel & " Name"
            tbl.Columns(2).ColumnName = CDepartment
            tbl.Columns(3).ColumnName = "Parking Lot"
            txtCPInfo_TotalCards.Text = tbl.Rows.Count
            txtCPInfo_TotalCars.Text = TotalCars
            If dgvCP_Info.RowCount > 0 Then
                ' CP_CardsCol holds the remembered row index. If it points past the list, for
                ' example 7 with 5 rows after a delete or a narrower filter, it falls back to row
                ' 0.
                If CP_CardsCol >= dgvCP_Info.RowCount Then CP_CardsCol = 0
                dgvCP_Info.CurrentCell = dgvCP_Info.Rows(CP_CardsCol).Cells(0)
                ' Showing the selected row also refreshes the snapshot used by ValueChanged.
                ShowInfo(dgvCP_Info.CurrentRow.Cells(0).Value.ToString)
            Else
                ClearInfo()
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "fCPark - PopulateDataGrid : " & ex.Message)
        Finally
            ' The Finally block closes the helper even after the early Exit Sub.
            SQL.Close()
        End Try
    End Sub

    ''' <summary>Fills the detail fields from the card's CP_Card row and keeps them for the change check.</summary>
    Private Sub ShowInfo(ByVal sCardNo As String)
        Dim arr As New ArrayList
        ' The column order differs from the grid query: description 3, lot 4, cars 5-7, dates 8-9,
        ' SkipAPB 10. These are the positions the split fields are read from below.
        Dim strSQL As String = "SELECT CP_Card.CardNo, Personnel.Name, Department.DeptDesc, CP_Card.Description, CP_Card.ParkingLotNo, " & _
            "CP_Card.Car1, CP_Card.Car2, CP_Card.Car3, CP_Card.StartDate, CP_Card.ExpiryDate, CP_Card.SkipAPB " & _
            "FROM CP_Card LEFT JOIN Cards ON CP_Card.CardNo = Cards.CardNo " & _
            "LEFT JOIN Personnel ON Cards.StaffNo = Personnel.StaffNo " & _
            "LEFT JOIN Department ON Personnel.DeptTag = Department.DeptTag WHERE CP_Card.CardNo = @CardNo"
        Try
            SQL.DBServer = DBPath
            ' Each row comes back as one string, and its fields are split on "|" below.
            If Not SQL.ExecuteSQLQuery(strSQL, arr, New SqlParameter("@CardNo", sCardNo)) Then
                LOG.WriteErrLog(0, "fCPark - ShowInfo : Failed to retrieve info from CP_Card table <" & strSQL & ">")
                Exit Sub
            End If
            ' Fields are cleared only after a successful query. A failed query leaves the previous
            ' card shown, and an unknown card leaves everything blank with an empty snapshot.
            ClearInfo()
            If arr.Count = 0 Then Exit Sub
            Dim d() As String = Split(arr(0), "|")
            txtCP_CardNo.Text = d(0).Trim
            txtCP_Name.Text = d(1).Trim
            txtCP_Dept.Text = d(2).Trim
            txtCP_Desc.Text = d(3).Trim
            txtCP_LotNo.Text = d(4).Trim
            ' Only non-empty cars enter the list, so positions close up. A card with only Car2 set
            ' shows that car at index 0, and CarAt then writes it back as Car1 on the next save.
            For i As Integer = 5 To 7
                If d(i).Trim <> "" Then lboCP_CarReg.Items.Add(d(i).Trim)
            Next
            ' Dates are stored as yyyyMMdd text. A value not in exactly that form throws, and the
            ' Catch logs it, leaving expiry, SkipAPB and the snapshot unset.
            dtpCP_SDate.Value = DateTime.ParseExact(d(8).Trim, "yyyyMMdd", Nothing)
            dtpCP_EDate.Value = DateTime.ParseExact(d(9).Trim, "yyyyMMdd", Nothing)
            CurrentExpDate = dtpCP_EDate.Value
            ' Only "1" ticks the box; any other stored value shows as unticked.
            chkCP_SkipAPB.Checked = (d(10).Trim = "1")
            ' The snapshot is taken last, so it matches the fields exactly as shown.
            StoreCurrentValues()
        Catch ex As Exception
            LOG.WriteErrLog(0, "fCPark - ShowInfo : " & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub

    Private Function CarAt(ByVal i As Integer) As String
        ' An index past the end of the list gives "". A card with one car yields "" for CarAt(1)
        ' and CarAt(2).
        If lboCP_CarReg.Items.Count > i Then Return lboCP_CarReg.Items(i).ToString.Trim
        Return ""
    End Function

    ' CurrentValues: 1 card no, 2 description, 3 lot, 4-6 cars, 7 start, 8 expiry (the order ValueChanged reports).
    Private Sub StoreCurrentValues()
        CurrentValues(1) = txtCP_CardNo.Text.Trim
        CurrentValues(2) = txtCP_Desc.Text.Trim
        CurrentValues(3) = txtCP_LotNo.Text.Trim
        For i As Integer = 0 To 2
            CurrentValues(4 + i) = CarAt(i)
        Next
        ' Dates are kept as yyyyMMdd text, so a change in the time part alone does not count as a
        ' change.
        CurrentValues(7) = dtpCP_SDate.Value.ToString("yyyyMMdd")
        CurrentValues(8) = dtpCP_EDate.Value.ToString("yyyyMMdd")
    End Sub

    ''' <summary>True when a field differs from what was shown; ChangedIndex names the first one (1-8).</summary>
    Private Function ValueChanged(ByRef ChangedIndex As Integer) As Boolean
        ' Mode D always reports no change, since the fields are read-only there.
        If fCurrentMode = fModeDef Then Return False
        ' now(0) is Nothing so that indexes 1-8 line up with CurrentValues.
        Dim now() As String = {Nothing, txtCP_CardNo.Text.Trim, txtCP_Desc.Text.Trim, txtCP_LotNo.Text.Trim, _
                               CarAt(0), CarAt(1), CarAt(2), dtpCP_SDate.Value.ToString("yyyyMMdd"), dtpCP_EDate.Value.ToString("yyyyMMdd")}
        For i As Integer = 1 To 8
            ' Holder name, department and SkipAPB are not compared, so toggling SkipAPB alone
            ' reports no change. Removing the second of two cars makes now(5) "" against the
            ' stored registration, so the function returns True with index 5.
            If now(i) <> If(CurrentValues(i), "") Then
                ChangedIndex = i
                Return True
            End If
        Next
        Return False
    End Function

    Private Sub ClearInfo()
        txtCP_CardNo.Text = ""
        txtCP_Name.Text = ""
        txtCP_Dept.Text = ""
        txtCP_Desc.Text = ""
        txtCP_LotNo.Text = ""
        txtCP_CarReg.Text = ""
        lboCP_CarReg.Items.Clear()
        chkCP_SkipAPB.Checked = False
        dtpCP_SDate.Value = Date.Today
        dtpCP_EDate.Value = Date.Today
        ' Clears every slot, including the unused slot 0.
        For i As Integer = 0 To CurrentValues.Length - 1
            CurrentValues(i) = ""
        Next
    End Sub

    ''' <summary>D shows the current card read-only; N clears the fields for a new card; E opens the shown card for editing.</summary>
    Private Sub SetCardsControls(ByVal Mode As Char)
        fCurrentMode = Mode
        Dim edit As Boolean = (Mode <> fModeDef)
        ' In mode N the expiry defaults to one year from today. The snapshot is taken after that,
        ' so the defaults themselves do not count as a change.
        If Mode = fModeNew Then
            ClearInfo()
            dtpCP_EDate.Value = Date.Today.AddYears(1)
            StoreCurrentValues()
        ElseIf Mode = fModeDef AndAlso dgvCP_Info.CurrentRow IsNot Nothing Then
            ShowInfo(dgvCP_Info.CurrentRow.Cells(0).Value.ToString)
        End If
        ' The card can be picked only in mode N. The UPDATE keys on CardNo, so the card cannot
        ' change in mode E.
        btnCP_CardSel.Enabled = (Mode = fModeNew)
        txtCP_Desc.ReadOnly = Not edit
        txtCP_LotNo.ReadOnly = Not edit
        txtCP_CarReg.ReadOnly = Not edit
        btnCP_CardAddCar.Enabled = edit
        btnCP_CardRemCar.Enabled = edit
        dtpCP_SDate.Enabled = edit
        dtpCP_EDate.Enabled = edit
        chkCP_SkipAPB.Enabled = edit
        BtnExt_CP.Enabled = (Mode = fModeEdit)
        ' The grid and the toolbar menus are disabled while editing, so the selection cannot move
        ' under unsaved fields.
        dgvCP_Info.Enabled = Not edit
        tsddbCarPark.Enabled = Not edit
        tsddbCP_Advance.Enabled = Not edit
        tsbtnCP_Upload.Enabled = Not edit
        tsbtnCP_BatchDel.Enabled = Not edit
        tsbtnCP_Save.Enabled = edit
        tsbtnCP_Canc.Enabled = edit
    End Sub

    ''' <summary>Writes the shown card: a new CP_Card row in mode N, the row's fields in mode E.</summary>
    Private Sub SaveCPData()
        Dim sCardNo As String = txtCP_CardNo.Text.Trim
        If sCardNo = "" Then
            MsgBox("Please select a card.", MsgBoxStyle.Critical, FrmTitle)
            Exit Sub
        End If
        ' Compares dates only; the time of day is ignored.
        If dtpCP_EDate.Value.Date < dtpCP_SDate.Value.Date Then
            MsgBox("The expiry date cannot be earlier than the start date.", MsgBoxStyle.Critical, FrmTitle)
            Exit Sub
        End If
        Dim sSQL As String
        If fCurrentMode = fModeNew Then
            ' The insert is guarded by a count, so an existing card inserts nothing. The batch
            ' then reports no affected rows, which the n <= 0 check below turns into a message.
            ' New rows start with SendBit and Blocked set to '0'.
            sSQL = "IF (SELECT COUNT(*) FROM CP_Card WHERE CardNo = @CardNo) = 0 BEGIN INSERT INTO CP_Card (CardNo, StartDate, ExpiryDate, Car1, Car2, Car3, ParkingLotNo, SendBit, Description, SkipAPB, Blocked) " & _
                   "VALUES (@CardNo, @SDate, @EDate, @Car1, @Car2, @Car3, @Lot, '0', @Desc, @SkipAPB, '0') END"
        Else
            ' Editing resets SendBit to '0' but leaves Blocked as it is. An update that matches no
            ' row is not reported, because the row-count check applies only in mode N.
            sSQL = "UPDATE CP_Card SET StartDate = @SDate, ExpiryDate = @EDate, Car1 = @Car1, Car2 = @Car2, Car3 = @Car3, ParkingLotNo = @Lot, Description = @Desc, SkipAPB = @SkipAPB, SendBit = '0' WHERE CardNo = @CardNo"
        End If
        Try
            Dim n As Integer
            Using cn As New SqlConnection(CPConnStr()), cmd As New SqlCommand(sSQL, cn)
                cmd.Parameters.AddWithValue("@CardNo", sCardNo)
                ' Dates are written in the same yyyyMMdd form that ShowInfo parses.
                cmd.Parameters.AddWithValue("@SDate", dtpCP_SDate.Value.ToString("yyyyMMdd"))
                cmd.Parameters.AddWithValue("@EDate", dtpCP_EDate.Value.ToString("yyyyMMdd"))
                For i As Integer = 0 To 2
                    ' @Car1 to @Car3 take list positions 0-2, and missing positions go in as "".
                    cmd.Parameters.AddWithValue("@Car" & (i + 1), CarAt(i))
                Next
                cmd.Parameters.AddWithValue("@Lot", txtCP_LotNo.Text.Trim)
                cmd.Parameters.AddWithValue("@Desc", txtCP_Desc.Text.Trim)
                cmd.Parameters.AddWithValue("@SkipAPB", If(chkCP_SkipAPB.Checked, "1", "0"))
                cn.Open()
                n = cmd.ExecuteNonQuery()
            End Using
            If fCurrentMode = fModeNew And n <= 0 Then
                MsgBox("The card already has a car park record.", MsgBoxStyle.Critical, FrmTitle)
                Exit Sub
            End If
            AuditTrail("Car Park Card " & sCardNo, "Car Park", If(fCurrentMode = fModeNew, "Add", "Edit"))
            MsgBox("Car park card saved.", MsgBoxStyle.Information, FrmTitle)
            ' After the reload, the rows are scanned for the saved card and it is reselected.
            ' CP_CardsCol is updated so later reloads keep the same row. If the filter hides the
            ' card, the row chosen by PopulateDataGrid stays selected.
            PopulateDataGrid(SearchCar)
            For i As Integer = 0 To dgvCP_Info.RowCount - 1
                If dgvCP_Info.Rows(i).Cells(0).Value.ToString = sCardNo Then
                    dgvCP_Info.CurrentCell = dgvCP_Info.Rows(i).Cells(0)
                    CP_CardsCol = i
                End If
            Next
            ' Returning to mode D re-reads the selected row from the table.
            SetCardsControls(fModeDef)
        Catch ex As Exception
            MsgBox("Unable to save the car park card.", MsgBoxStyle.Critical, FrmTitle)
            LOG.WriteErrLog(0, "fCPark - SaveCPData : " & ex.Message)
        End Try
    End Sub

    ''' <summary>Removes the card from every car-park controller (CCD) and deletes its CP_Card row.</summary>
    Private Sub DeleteCPCard(ByVal sCardNo As String)
        ' A YesNo box returns only Yes or No, so anything but No goes on to delete.
        If MsgBox("Delete car park card " & sCardNo & "?", MsgBoxStyle.YesNo, FrmTitle) = MsgBoxResult.No Then Exit Sub
        Dim arr As New ArrayList
        ' The two query fragments are joined with AND, so the first must open the WHERE clause.
        Dim strSQL As String = "SELECT UnitNo FROM Reader " & QueryCtrlType_MF & " AND " & QueryCtrlType_CP
        Try
            SQL.DBServer = DBPath
            If SQL.ExecuteSQLQuery(strSQL, arr) Then
                Dim sCard As String = sCardNo
                ' When CardDigit is "1", the card number is sent as six-digit hex: "255" becomes
                ' "FF" and then "0000FF". A non-numeric card number throws here, before the row is
                ' deleted.
                If CardDigit = "1" Then sCard = Convert.ToInt64(sCardNo).ToString("X").PadLeft(6, "0")
                For Each row As String In arr
                    ' One command is sent per reader: the priority, a comma, the unit number
                    ' padded to three digits, "CCD", then the card. Unit "7" with card "0000FF"
                    ' gives ",007CCD0000FF" after the priority.
                    SndCmd(QueuePrioMed & "," & Split(row, "|")(0).Trim.PadLeft(3, "0") & "CCD" & sCard)
                Next
            Else
                ' A failed reader lookup is only logged; the CP_Card row is still deleted.
                LOG.WriteErrLog(0, "fCPark - DeleteCPCard : Failed to retrieve info from Reader table <" & strSQL & ">")
            End If
            Using cn As New SqlConnection(CPConnStr()), cmd As New SqlCommand("DELETE FROM CP_Card WHERE CardNo = @CardNo", cn)
                cmd.Parameters.AddWithValue("@CardNo", sCardNo)
                cn.Open()
                cmd.ExecuteNonQuery()
            End Using
            AuditTrail("Car Park Card " & sCardNo, "Car Park", "Delete")
            ' Selection returns to the first row, since the deleted row's index may no longer
            ' exist.
            CP_CardsCol = 0
            PopulateDataGrid(SearchCar)
        Catch ex As Exception
            MsgBox("Unable to delete the car park card.", MsgBoxStyle.Critical, FrmTitle)
            LOG.WriteErrLog(0, "fCPark - DeleteCPCard : " & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub

    ''' <summary>The upload/remove dialog's commands go out through the client's queue.</summary>
    Private Sub SndRemCardCmd(ByVal sCmd As String)
        SndCmd.Invoke(sCmd)
    End Sub

    ''' <summary>frmSlctCardData hands back the card picked for a new car-park card.</summary>
    Friend Sub InsertCardNo(ByVal sCardNo As String)
        Dim arr As New ArrayList
        Dim strSQL As String = "SELECT Personnel.Name, Department.DeptDesc FROM Cards LEFT JOIN Personnel ON Cards.StaffNo = Personnel.StaffNo " & _
            "LEFT JOIN Department ON Personnel.DeptTag = Department.DeptTag WHERE Cards.CardNo = @CardNo"
        ' The card number is set before the lookup, so it stays even when the name lookup fails or
        ' finds no row.
        txtCP_CardNo.Text = sCardNo.Trim
        Try
            SQL.DBServer = DBPath
            If SQL.ExecuteSQLQuery(strSQL, arr, New SqlParameter("@CardNo", sCardNo.Trim)) AndAlso arr.Count > 0 Then
                Dim d() As String = Split(arr(0), "|")
                txtCP_Name.Text = d(0).Trim
                txtCP_Dept.Text = d(1).Trim
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "fCPark - InsertCardNo : " & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub

    Private Sub btnCP_CardSel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCP_CardSel.Click
        Dim xfrm As New frmSlctCardData
        xfrm.DBPath = DBPath
        ' Abort reloads the grid without a filter. That reload runs ShowInfo on the selected row,
        ' replacing the detail fields and the snapshot while the mode stays N.
        If xfrm.ShowDialog(Me) = DialogResult.Abort Then
            PopulateDataGrid(Nothing)
        End If
        xfrm.Dispose()
    End Sub

    Private Sub btnCP_CardAddCar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCP_CardAddCar.Click
        If txtCP_CarReg.Text.Trim = "" Then Exit Sub
        ' The limit of 3 matches the Car1-Car3 columns written by SaveCPData.
        If lboCP_CarReg.Items.Count >= 3 Then
            MsgBox("A car park card holds at most 3 cars.", MsgBoxStyle.Critical, FrmTitle)
            Exit Sub
        End If
        lboCP_CarReg.Items.Add(txtCP_CarReg.Text.Trim)
        txtCP_CarReg.Text = ""
    End Sub

    Private Sub btnCP_CardRemCar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCP_CardRemCar.Click
        ' SelectedIndex is -1 when nothing is selected, so the click does nothing.
        If lboCP_CarReg.SelectedIndex >= 0 Then lboCP_CarReg.Items.RemoveAt(lboCP_CarReg.SelectedIndex)
    End Sub

    Private Sub dgvCP_Info_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvCP_Info.CellClick
        ' A click on the header row has RowIndex -1 and is ignored.
        If e.RowIndex < 0 OrElse dgvCP_Info.CurrentRow Is Nothing Then Exit Sub
        CP_CardsCol = dgvCP_Info.CurrentRow.Index
        ShowInfo(dgvCP_Info.CurrentRow.Cells(0).Value.ToString)
    End Sub

    Private Sub dgvCP_Info_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dgvCP_Info.KeyDown
        If dgvCP_Info.CurrentRow Is Nothing Then Exit Sub
        ' Works out the row the arrow moves to and clamps it at both ends. Up at row 0 stays at 0.
        ' Any other key shows the current row again.
        Dim i As Integer = dgvCP_Info.CurrentRow.Index
        If e.KeyCode = Keys.Up AndAlso i > 0 Then i -= 1
        If e.KeyCode = Keys.Down AndAlso i < dgvCP_Info.RowCount - 1 Then i += 1
        CP_CardsCol = i
        ShowInfo(dgvCP_Info.Rows(i).Cells(0).Value.ToString)
    End Sub

    Private Sub dtpCP_SDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpCP_SDate.ValueChanged
        ' Keeps start on or before expiry while editing. Moving start past expiry sets expiry
        ' equal to start, and the expiry handler then finds no conflict. In mode D, ShowInfo sets
        ' both dates without this adjustment.
        If fCurrentMode <> fModeDef AndAlso dtpCP_SDate.Value.Date > dtpCP_EDate.Value.Date Then dtpCP_EDate.Value = dtpCP_SDate.Value
    End Sub

    Private Sub dtpCP_EDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpCP_EDate.ValueChanged
        If fCurrentMode <> fModeDef AndAlso dtpCP_EDate.Value.Date < dtpCP_SDate.Value.Date Then dtpCP_SDate.Value = dtpCP_EDate.Value
    End Sub

    ''' <summary>The info tab shows the totals and the bay board (CP_Info) when the counter is enabled.</summary>
    Private Sub tabCPark_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabCPark.SelectedIndexChanged
        ' Does nothing unless the info tab is selected, including when called from Load.
        If tabCPark.SelectedTab IsNot tpgCP_Info Then Exit Sub
        Dim arr As New ArrayList
        Try
            SQL.DBServer = DBPath
            ' Only the first CP_Info row is used: total, reserved, currently in, exceeded.
            If SQL.ExecuteSQLQuery("SELECT Total_CarPark, Reserved, CurrentIn, Exceeded FROM CP_Info", arr) AndAlso arr.Count > 0 Then
                Dim d() As String = Split(arr(0), "|")
                ' Val turns non-numeric text into 0. A value outside the spinner's range throws,
                ' and the Catch logs it.
                nudCPInfo_TotalPBay.Value = Val(d(0))
                nudCPInfo_ResPBay.Value = Val(d(1))
            End If
            ' Available bays are total minus reserved, taken from the spinners even if the query
            ' failed. 200 total with 20 reserved gives 180.
            AvailableCP = nudCPInfo_TotalPBay.Value - nudCPInfo_ResPBay.Value
            CurrentAvaiCPValue = AvailableCP
            txtAvaiPBay.Text = AvailableCP
            ' The currently-in and exceeded counts go to UpdatePB only when a CP_Info row was
            ' read.
            If arr.Count > 0 Then UpdatePB(Val(Split(arr(0), "|")(2)), Val(Split(arr(0), "|")(3)))
        Catch ex As Exception
            LOG.WriteErrLog(0, "fCPark - tabCPark_SelectedIndexChanged : " & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub

    Private Sub btnCPInfo_Update_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCPInfo_Update.Click
        ' The totals are saved, re-read and audited only when UpDatePBInfo returns True. The
        ' re-read refreshes the screen only while the info tab is selected.
        If UpDatePBInfo("Default", UsedPB, ExceededPBValue) Then
            SavePBayInfo()
            tabCPark_SelectedIndexChanged(tabCPark, EventArgs.Empty)
            AuditTrail("Parking Bay Total " & nudCPInfo_TotalPBay.Value & " Reserved " & nudCPInfo_ResPBay.Value, "Car Park", "Update")
        End If
    End Sub

    Private Sub btnCPInfo_Reset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCPInfo_Reset.Click
        ' Reset sends zero used and zero exceeded, and the board is zeroed only when that call
        ' succeeds.
        If UpDatePBInfo("Default", 0, 0) Then
            UpdatePB(0, 0)
            AuditTrail("Parking Bay Counter", "Car Park", "Reset")
        End If
    End Sub

    Private Sub btnCPInfo_Close_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCPInfo_Close.Click
        Me.Close()
    End Sub

    ''' <summary>Shows the filter panel of the chosen report: 0 cards, 1 activity, 2 incomplete records.</summary>
    Private Sub cboCPRpt_RptSelect_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCPRpt_RptSelect.SelectedIndexChanged
        ' Each panel is visible only for its own index, so index -1 hides all three.
        pnlCPRpt_CardSelect.Visible = (cboCPRpt_RptSelect.SelectedIndex = 0)
        pnlCPRpt_ActSelect.Visible = (cboCPRpt_RptSelect.SelectedIndex = 1)
        pnlCP_IncompProcData.Visible = (cboCPRpt_RptSelect.SelectedIndex = 2)
        ' The incomplete-records data loads as soon as that report is chosen, before View is
        ' pressed.
        If cboCPRpt_RptSelect.SelectedIndex = 2 Then GetCP_IncompProcData()
    End Sub

    Private Sub btnCPRpt_ViewRpt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCPRpt_ViewRpt.Click
        Select Case cboCPRpt_RptSelect.SelectedIndex
            Case 0 : CreateCardReport()
            Case 1 : CreateActivityReport()
            Case 2 : CreateCP_IncompProcData()
            Case Else
                MsgBox("Please select a report.", MsgBoxStyle.Critical, FrmTitle)
                Exit Sub
        End Select
        Dim xfrm As New frmRptViewer_CP
        xfrm.DBPath = DBPath
        xfrm.RptQuery = QueryString
        ' WhichReport is one-based: 1 cards, 2 activity, 3 incomplete records. QueryString is read
        ' after the report's Create routine has run.
        xfrm.WhichReport = cboCPRpt_RptSelect.SelectedIndex + 1
        xfrm.CPersonnel = CPersonnel
        xfrm.CStaff = CStaff
        xfrm.CPosition = CPosition
        xfrm.CDepartment = CDepartment
        xfrm.ShowDialog(Me)
        xfrm.Dispose()
    End Sub

End Class
