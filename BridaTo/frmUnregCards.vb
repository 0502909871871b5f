''' <summary>
''' Registers card numbers waiting in Cards_Unregistered. The user selects cards in the list, and
''' that selection becomes a queue that is shown one card at a time. Staff, door access and lift
''' access are picked from one shared grid panel. Saving validates the fields, inserts the Cards row
''' (and, if car-park access is checked, the CP_Card row), writes audit entries and deletes the
''' unregistered row. It then finds the readers for the chosen door access and pushes command
''' strings through the SendCmd delegate. Each database step creates a fresh clsDatabase pointed at
''' DBPath, and the host must fill the public fields before the form loads or saves.
''' </summary>
Public Class frmUnregCards
    ''' <summary>
    ''' Error logger used by every failure path in this form.
    ''' </summary>
    Private LOG As New clsLogs.clsLogs
    ''' <summary>
    ''' Server value handed as DBServer to every clsDatabase this form creates.
    ''' </summary>
    Public DBPath As String
    ''' <summary>
    ''' When this is "1", card numbers are sent to controllers as uppercase hex padded to at least
    ''' six digits; any other value sends them as typed.
    ''' </summary>
    Public CardDigit As String

    ''' <summary>
    ''' Queue of the cards selected in lstUnregCards, with Cards(0) as the card being edited.
    ''' ProcessCards rebuilds it from the list selection each time, so the list selection is what
    ''' really holds the queue.
    ''' </summary>
    Private Cards As New ArrayList
    Private ThProcessCards As Threading.Thread
    ''' <summary>
    ''' Which lookup the shared grid panel is showing: "S" staff, "D" door access, "L" lift access.
    ''' PerformDGVSelection uses it to decide which text boxes to fill.
    ''' </summary>
    Private DGVMode As Char

    ''' <summary>
    ''' SQL fragments spliced verbatim into Reader queries. In the queries here each is followed by
    ''' AND, so _MF and _MFR must open a WHERE clause and _L must be a complete condition.
    ''' </summary>
    Public QueryCtrlType_MF As String
    Public QueryCtrlType_MFR As String
    Public QueryCtrlType_L As String
    ''' <summary>
    ''' Queue priorities written at the front of each command string as "priority,"; the send
    ''' methods in this form use QueuePrioMed.
    ''' </summary>
    Public QueuePrioLow As Integer
    Public QueuePrioMed As Integer
    Public QueuePrioHigh As Integer
    ''' <summary>
    ''' Sink for controller command strings; the two SendCardToController methods call Invoke on it,
    ''' so it must be assigned before any save that reaches a reader.
    ''' </summary>
    Public Delegate Sub SendCmdDelegate(ByVal str As String)
    Public SendCmd As SendCmdDelegate

    ''' <summary>
    ''' Operator name written into every AuditTrail row.
    ''' </summary>
    Public User As String

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a '...' SQL literal, e.g. it's becomes
    ''' it''s. Every typed or looked-up value concatenated into SQL here goes through it; dates,
    ''' fixed codes and the QueryCtrlType fragments do not.
    ''' </summary>
    Private Function SqlText(ByVal Value As String) As String
        Return Replace(Value, "'", "''")
    End Function

#Region "Populate Controls"
    ''' <summary>
    ''' Fills lstUnregCards with distinct card numbers in sorted order. ExecuteSQLQuery returns each
    ''' row as one pipe-delimited string, so field 0 is the card number. The list is cleared first,
    ''' so a failed or empty query leaves it empty.
    ''' </summary>
    Private Sub PopulateUnregCards()
        Dim sSQL As String, sUnregCard() As String
        Dim colUnregCards As New ArrayList
        Dim dbUnregCards As New clsDB.clsDatabase
        Dim str() As String

        sSQL = "SELECT DISTINCT CardNo FROM Cards_Unregistered ORDER BY CardNo"
        dbUnregCards.DBServer = DBPath
        lstUnregCards.Items.Clear()

        Try
            If Not dbUnregCards.ExecuteSQLQuery(sSQL, colUnregCards) Then
                MsgBox("Failed to retrieve Unregistered Card information from database", MsgBoxStyle.Exclamation)
                LOG.WriteErrLog(clsLogs.clsLogs.LogLevels.NORMAL, "frmUnregCards - Populate Unregistered Cards : Failed to retrieve from database")
                Exit Sub
            End If

            If colUnregCards.Count > 0 Then
                ReDim sUnregCard(0 To colUnregCards.Count - 1)
                For i As Integer = 0 To colUnregCards.Count - 1
                    str = Split(colUnregCards(i), "|")
                    sUnregCard(i) = str(0)
                Next

                lstUnregCards.Items.AddRange(sUnregCard)
            End If

        Catch ex As Exception
            LOG.WriteErrLog(clsLogs.clsLogs.LogLevels.NORMAL, "frmUnregCards - PopulateUnregCards() : " & ex.Message)
        Finally
            ' The connection is closed on success, failure and exception alike, including after
            ' the early Exit Sub.
            dbUnregCards.Close()

        End Try
    End Sub

    ''' <summary>
    ''' Loads the staff lookup into the shared grid. Column order matters because
    ''' PerformDGVSelection reads cells 0 to 3 as number, name, department tag and post tag. The
    ''' last two are hidden from view but must stay in the table.
    ''' </summary>
    Private Sub PopulateStaff()
        Dim sSQL As String
        Dim dtsStaffInfo As New DataSet
        Dim dbStaffInfo As New clsDB.clsDatabase

        sSQL = "SELECT DISTINCT StaffNo AS [Staff No.], Name [Staff Name], DeptTag, PostTag FROM Personnel"
        dbStaffInfo.DBServer = DBPath

        Try
            If dbStaffInfo.ExecuteSQLTable(sSQL, dtsStaffInfo) Then
                dgvInformation.DataSource = dtsStaffInfo.Tables(0)
                dgvInformation.Columns(2).Visible = False
                dgvInformation.Columns(3).Visible = False
            Else
                MsgBox("Failed to retrieve Personnel information from database", MsgBoxStyle.Exclamation)
                LOG.WriteErrLog(clsLogs.clsLogs.LogLevels.NORMAL, "frmUnregCards - Populate Staff : Failed to retrieve from database")
            End If

        Catch ex As Exception
            LOG.WriteErrLog(clsLogs.clsLogs.LogLevels.NORMAL, "frmUnregCards - PopulateStaff() : " & ex.Message)
        Finally
            dbStaffInfo.Close()

        End Try
    End Sub

    ''' <summary>
    ''' Loads the distinct door access tags into the grid; in "D" mode PerformDGVSelection copies
    ''' cell 0 into txtUnreg_DoorAcc.
    ''' </summary>
    Private Sub PopulateDoorAccessibility()
        Dim sSQL As String
        Dim dtsDoorInfo As New DataSet
        Dim dbDoorInfo As New clsDB.clsDatabase

        sSQL = "SELECT DISTINCT AccTag AS [Accessibility] FROM Accessibility"
        dbDoorInfo.DBServer = DBPath

        Try
            If dbDoorInfo.ExecuteSQLTable(sSQL, dtsDoorInfo) Then
                dgvInformation.DataSource = dtsDoorInfo.Tables(0)
            Else
                MsgBox("Failed to retrieve Accessibility information from database", MsgBoxStyle.Exclamation)
                LOG.WriteErrLog(clsLogs.clsLogs.LogLevels.NORMAL, "frmUnregCards - PopulateDoorAccessibility : Failed to retrieve from database")
            End If

        Catch ex As Exception
            LOG.WriteErrLog(clsLogs.clsLogs.LogLevels.NORMAL, "frmUnregCards - PopulateDoorAccessibility() : " & ex.Message)
        Finally
            dbDoorInfo.Close()

        End Try
    End Sub

    ''' <summary>
    ''' Loads the distinct lift access tags; in "L" mode cell 0 goes into txtUnreg_LiftAcc.
    ''' </summary>
    Private Sub PopulateLiftAccessibility()
        Dim sSQL As String
        Dim dtsLiftInfo As New DataSet
        Dim dbLiftInfo As New clsDB.clsDatabase

        sSQL = "SELECT DISTINCT LiftAccTag AS [Lift Accessiility] FROM LiftAccessibility"
        dbLiftInfo.DBServer = DBPath

        Try
            If dbLiftInfo.ExecuteSQLTable(sSQL, dtsLiftInfo) Then
                dgvInformation.DataSource = dtsLiftInfo.Tables(0)
            Else
                MsgBox("Failed to retrieve Lift Accessibility information from database", MsgBoxStyle.Exclamation)
                LOG.WriteErrLog(clsLogs.clsLogs.LogLevels.NORMAL, "frmUnregCards - PopulateLiftAccessibility : Failed to retrieve from database")
            End If

        Catch ex As Exception
            LOG.WriteErrLog(clsLogs.clsLogs.LogLevels.NORMAL, "frmUnregCards - PopulateLiftAccessibility() : " & ex.Message)
        Finally
            dbLiftInfo.Close()

        End Try
    End Sub
#End Region

#Region "Save card"
    ''' <summary>
    ''' Validates the edited card, then stores it and sends it to the readers. It returns False only
    ''' when an input check fails; the save and send steps report their own errors through message
    ''' boxes and the log.
    ''' </summary>
    Private Function SaveCard()
        If Trim(txtUnreg_CardNo.Text) = "" Then
            MsgBox("Please select Card", MsgBoxStyle.Information)
            Return False
        End If

        If Trim(txtUnreg_CardPIN.Text) = "" Then
            MsgBox("Please insert PIN for card", MsgBoxStyle.Information)
            Return False
        End If

        If Trim(txtUnreg_StaffNo.Text) = "" Then
            MsgBox("Please select Staff", MsgBoxStyle.Information)
            Return False
        End If

        If Trim(txtUnreg_DoorAcc.Text) = "" Then
            MsgBox("Please select Accessibility", MsgBoxStyle.Information)
            Return False
        End If

        ' Both dates are formatted as fixed-width year, month and day digits, so string comparison
        ' follows date order. An expiry equal to today passes, and any earlier day is rejected.
        If Trim(dtpExpireDate.Value.ToString("yyyyMMdd")) < Trim(Date.Now.ToString("yyyyMMdd")) Then
            MsgBox("Please select Expiry Date", MsgBoxStyle.Exclamation)
            Return False
        End If

        ' Storing has to come first because SendCardToController reads PIN, SkipAPB and expiry
        ' back from the Cards row. Without that row the query finds nothing and no command is
        ' sent.
        SaveCardInformation()

        ' Send new card information to reader
        SendNewCards(Trim(txtUnreg_CardNo.Text), Trim(txtUnreg_DoorAcc.Text))

        Return True
    End Function

    ''' <summary>
    ''' Inserts the Cards row only if the card number is not already there, using one IF ... BEGIN
    ''' INSERT ... END batch. An existing card keeps its old row, but the rest of this method still
    ''' runs. Values are positional: card, staff, PIN, today's date, expiry, door access, lift
    ''' access, then fixed values with the SkipAPB checkbox written as 0 or 1.
    ''' </summary>
    Private Sub SaveCardInformation()
        Dim dbCard As New clsDB.clsDatabase
        dbCard.DBServer = DBPath

        Try
            Dim sSQL As String
            sSQL = "IF (SELECT COUNT(*) FROM Cards WHERE CardNo = '" & SqlText(Trim(txtUnreg_CardNo.Text)) & "') = 0 BEGIN " & _
                    "INSERT INTO Cards VALUES ('" & _
                    SqlText(Trim(txtUnreg_CardNo.Text)) & "', '" & _
                    SqlText(Trim(txtUnreg_StaffNo.Text)) & "', '" & _
                    SqlText(Trim(txtUnreg_CardPIN.Text)) & "', '" & _
                    Date.Now.ToString("yyyyMMdd") & "', '" & _
                    dtpExpireDate.Value.ToString("yyyyMMdd") & "', '" & _
                    SqlText(Trim(txtUnreg_DoorAcc.Text)) & "', '" & _
                    SqlText(Trim(txtUnreg_LiftAcc.Text)) & "', '" & _
                   "USR" & "', '', '" & Convert.ToInt32(chkUnreg_SkipAPB.Checked).ToString & "', '" & _
                   "1" & "', '0', '0', '0') END"

            ' A failure here stops before the car-park row, the audit entry and the removal from
            ' Cards_Unregistered, so the card stays unregistered.
            If Not dbCard.ExecuteSQLCommand(sSQL) Then
                MsgBox("Failed to update Cards information into database", MsgBoxStyle.Exclamation)
                LOG.WriteErrLog(clsLogs.clsLogs.LogLevels.NORMAL, "frmUnregCards - Save Card Information : Failed to save into database")
                Exit Sub
            End If

            ' If card has carpark access
            If chkUnreg_CarPark.Checked Then
                SaveCarParkCardInformation()
            End If

            MsgBox("Card '" & Trim(txtUnreg_CardNo.Text) & "' save successful", MsgBoxStyle.Information)

            AuditTrail("Card <" & Trim(txtUnreg_CardNo.Text) & "> has been added", "frmUnregCards", "Add Card")

            ' Remove saved card from unregistered card list
            RemoveUnregisteredCard()

        Catch ex As Exception
            LOG.WriteErrLog(clsLogs.clsLogs.LogLevels.NORMAL, "frmUnregCards - SaveCardInformation : " & ex.Message)
        Finally
            dbCard.Close()

        End Try

    End Sub

    ''' <summary>
    ''' Adds the CP_Card row with the same duplicate guard, and only after the Cards insert has
    ''' succeeded. Its own failure is reported but does not stop the caller's audit entry or the
    ''' removal of the unregistered row.
    ''' </summary>
    Private Sub SaveCarParkCardInformation()
        Dim dbCards As New clsDB.clsDatabase
        dbCards.DBServer = DBPath

        Try
            Dim sSQL As String
            sSQL = "IF (SELECT COUNT(*) FROM CP_Card WHERE CardNo = '" & SqlText(Trim(txtUnreg_CardNo.Text)) & "') = 0 BEGIN " & _
                    "INSERT INTO CP_Card VALUES ('" & _
                    SqlText(Trim(txtUnreg_CardNo.Text)) & "', '" & _
                    Date.Now.ToString("yyyyMMdd") & "', '" & _
                    dtpExpireDate.Value.ToString("yyyyMMdd") & "', '', '', '', '', '1', '', '" & Convert.ToInt32(chkUnreg_SkipAPB.Checked).ToString & "', '0') END "

            If Not dbCards.ExecuteSQLCommand(sSQL) Then
                MsgBox("Failed to update Car Park Cards information into database", MsgBoxStyle.Exclamation)
                LOG.WriteErrLog(clsLogs.clsLogs.LogLevels.NORMAL, "frmUnregCards - Save Car Park Card Information : Failed to save into database")
                Exit Sub
            End If

            ' This writes a second "Add Card" audit entry, so a card with car-park access gets
            ' two.
            AuditTrail("Card <" & Trim(txtUnreg_CardNo.Text) & "> has been added", "frmUnregCards", "Add Card")

        Catch ex As Exception
            LOG.WriteErrLog(clsLogs.clsLogs.LogLevels.NORMAL, "frmUnregCards - SaveCarParkCardInformation : " & ex.Message)
        Finally
            dbCards.Close()

        End Try
    End Sub

    ''' <summary>
    ''' Deletes every Cards_Unregistered row with this card number, so duplicates shown once by the
    ''' DISTINCT list query are removed together.
    ''' </summary>
    Private Sub RemoveUnregisteredCard()
        Dim sSQL As String
        Dim dbUnregCard As New clsDB.clsDatabase

        sSQL = "DELETE FROM Cards_Unregistered WHERE CardNo = '" & SqlText(Trim(txtUnreg_CardNo.Text)) & "'"
        dbUnregCard.DBServer = DBPath

        Try
            If Not dbUnregCard.ExecuteSQLCommand(sSQL) Then
                MsgBox("Failed to delete Card information from database", MsgBoxStyle.Exclamation)
                LOG.WriteErrLog(clsLogs.clsLogs.LogLevels.NORMAL, "frmUnregCards - Remove Unregistered Card information : Failed to delete from database")
                Exit Sub
            End If

            AuditTrail("Card <" & Trim(txtUnreg_CardNo.Text) & "> has been deleted", "frmUnregCard", "Delete Card")

        Catch ex As Exception
            LOG.WriteErrLog(clsLogs.clsLogs.LogLevels.NORMAL, "frmUnregCards - RemoveUnregisteredCard() : " & ex.Message)
        Finally
            dbUnregCard.Close()

        End Try
    End Sub

    ''' <summary>
    ''' Writes one AuditTrail row: date as yyyyMMdd, time as HHmmss, User, the message, this
    ''' machine's name, the form name and the action. It opens its own connection, so callers can
    ''' log while their own clsDatabase is still open.
    ''' </summary>
    Private Sub AuditTrail(ByVal Data As String, ByVal Form As String, ByVal Action As String)
        Dim sSQL As String
        Dim dbAudit As clsDB.clsDatabase
        Dim PC_Name As String
        PC_Name = My.Computer.Name

        sSQL = "INSERT INTO AuditTrail VALUES ('" & _
                Date.Now.ToString("yyyyMMdd") & "', '" & _
                Date.Now.ToString("HHmmss") & "', '" & _
                SqlText(User) & "', '" & _
                SqlText(Data) & "','" & SqlText(PC_Name) & "','" & SqlText(Form) & "','" & SqlText(Action) & "')"

        dbAudit = New clsDB.clsDatabase
        dbAudit.DBServer = DBPath

        Try
            If Not dbAudit.ExecuteSQLCommand(sSQL) Then
                MsgBox("Unable to insert data into Audit Trail", MsgBoxStyle.Critical)
                LOG.WriteErrLog(clsLogs.clsLogs.LogLevels.NORMAL, "frmMain - AuditTrail : Failed to insert info to AuditTrail table <" & sSQL & ">")
            End If

        Catch ex As Exception
            LOG.WriteErrLog(clsLogs.clsLogs.LogLevels.NORMAL, "frmMain - AuditTrail : " & ex.Message)
        Finally
            dbAudit.Close()

        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Selects every list item, so Add then turns the whole list into the queue.
    ''' </summary>
    Private Sub btnSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
        Dim i As Integer

        For i = 0 To lstUnregCards.Items.Count - 1
            lstUnregCards.SetSelected(i, True)
        Next
    End Sub

    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ProcessCards()
    End Sub

    ''' <summary>
    ''' ProcessCards runs right after the list is filled. With nothing selected yet, it clears the
    ''' fields and sets the idle button state.
    ''' </summary>
    Private Sub frmUnregCards_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PopulateUnregCards()
        dtpExpireDate.Value = DateAdd(DateInterval.Year, 10, Date.Now) 'temp
        ProcessCards()
    End Sub

    ''' <summary>
    ''' Rebuilds the queue from the current list selection and shows its first card. lblMaxNo shows
    ''' how many cards remain and lblCurrentNo stays 1, because saved or skipped cards leave the
    ''' selection. An empty selection returns the form to the idle state.
    ''' </summary>
    Private Sub ProcessCards()
        Cards.Clear()
        Cards.AddRange(lstUnregCards.SelectedItems)

        If Cards.Count > 0 Then
            lblMaxNo.Text = Cards.Count
            lblCurrentNo.Text = 1
            DataBinding_Cards()
            SetFormControls("N")
        Else
            ClearAll()
            SetFormControls("D")
        End If

    End Sub

    ''' <summary>
    ''' Shows the queued card and takes a default PIN from characters 3 to 6 of its text (1-based
    ''' Mid), e.g. card 12345678 gives PIN 3456. Only card and PIN change between queued cards;
    ''' staff and access fields carry over to the next card.
    ''' </summary>
    Private Sub DataBinding_Cards()
        txtUnreg_CardNo.Text = Cards(0).ToString.Trim
        txtUnreg_CardPIN.Text = Mid(Cards(0), 3, 4)
    End Sub

    ''' <summary>
    ''' Clears counters, card, PIN and staff fields. Door access, lift access, expiry and the
    ''' checkboxes keep their values.
    ''' </summary>
    Private Sub ClearAll()
        lblMaxNo.Text = 0
        lblCurrentNo.Text = 0
        txtUnreg_CardNo.Clear()
        txtUnreg_CardPIN.Clear()

        txtUnreg_StaffDept.Clear()
        txtUnreg_StaffName.Clear()
        txtUnreg_StaffNo.Clear()
        txtUnreg_StaffPost.Clear()
    End Sub

    ''' <summary>
    ''' "N" is the editing state: Add and Select All are disabled, so the queue changes only through
    ''' Save, Skip and Skip All, which act on Cards(0). "D" is the idle state, where only building a
    ''' new queue is possible.
    ''' </summary>
    Private Sub SetFormControls(ByVal Mode As Char)
        Select Case Mode
            Case "N"
                btnAdd.Enabled = False
                btnSelectAll.Enabled = False
                btnSkip.Enabled = True
                btnSkipAll.Enabled = True
                btnSave.Enabled = True

                txtUnreg_CardPIN.Focus()

            Case "D"
                btnAdd.Enabled = True
                btnSelectAll.Enabled = True
                btnSkip.Enabled = False
                btnSkipAll.Enabled = False
                btnSave.Enabled = False

        End Select
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' After a save, the card is removed from the list. Cards.RemoveAt alone would not advance the
    ''' queue, because ProcessCards rebuilds Cards from the remaining selection; the next selected
    ''' item becomes Cards(0).
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If Not SaveCard() Then Exit Sub

        If Cards.Count > 0 Then
            If lstUnregCards.SelectedItems.Contains(Cards(0).ToString.Trim) Then
                lstUnregCards.Items.RemoveAt(lstUnregCards.Items.IndexOf(Cards(0).ToString.Trim))
            End If

            Cards.RemoveAt(0)
        End If

        ProcessCards()

    End Sub

    ''' <summary>
    ''' Deselects everything, so ProcessCards finds an empty selection and returns to idle. No card
    ''' is saved, and none is removed from the list.
    ''' </summary>
    Private Sub btnSkipAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSkipAll.Click
        If Cards.Count > 0 Then
            Dim i As Integer

            For i = 0 To lstUnregCards.Items.Count - 1
                lstUnregCards.SetSelected(i, False)
            Next
        End If

        ProcessCards()

    End Sub

    ''' <summary>
    ''' Deselects the list item for the current card so the rebuilt queue starts at the next
    ''' selected card. The skipped card stays in the unregistered list.
    ''' </summary>
    Private Sub btnSkip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSkip.Click
        If Cards.Count > 0 Then
            Dim i As Integer

            For i = 0 To lstUnregCards.Items.Count - 1
                If Cards(0).ToString.Trim.IndexOf(lstUnregCards.Items.Item(i).ToString.Trim) >= 0 Then
                    lstUnregCards.SetSelected(i, False)
                End If
            Next
            Cards.RemoveAt(0)
        End If

        ProcessCards()

    End Sub

    ''' <summary>
    ''' Each Select button loads its lookup and sets DGVMode so PerformDGVSelection knows which
    ''' fields to fill, then shows the shared panel.
    ''' </summary>
    Private Sub btnUnreg_SelectStaff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnreg_SelectStaff.Click
        PopulateStaff()
        DGVMode = "S"
        pnlDGV.Visible = True
    End Sub

    Private Sub dgvInformation_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvInformation.CellDoubleClick
        PerformDGVSelection()
    End Sub

    ''' <summary>
    ''' Copies the current grid row into the fields that match DGVMode, then hides the panel. With
    ''' no rows nothing is copied, but the panel still closes. Staff reads cells 0 to 3 in the order
    ''' PopulateStaff selects them; door and lift access read cell 0.
    ''' </summary>
    Private Sub PerformDGVSelection()
        Select Case DGVMode
            Case "S"
                If dgvInformation.RowCount > 0 Then
                    If dgvInformation.CurrentRow.Index >= 0 Then
                        txtUnreg_StaffNo.Text = dgvInformation.Rows(dgvInformation.CurrentRow.Index).Cells(0).Value.ToString.Trim
                        txtUnreg_StaffName.Text = dgvInformation.Rows(dgvInformation.CurrentRow.Index).Cells(1).Value.ToString.Trim
                        txtUnreg_StaffDept.Text = dgvInformation.Rows(dgvInformation.CurrentRow.Index).Cells(2).Value.ToString.Trim
                        txtUnreg_StaffPost.Text = dgvInformation.Rows(dgvInformation.CurrentRow.Index).Cells(3).Value.ToString.Trim
                    End If
                End If

            Case "D"
                If dgvInformation.RowCount > 0 Then
                    If dgvInformation.CurrentRow.Index >= 0 Then
                        txtUnreg_DoorAcc.Text = dgvInformation.Rows(dgvInformation.CurrentRow.Index).Cells(0).Value.ToString.Trim
                    End If
                End If

            Case "L"
                If dgvInformation.RowCount > 0 Then
                    If dgvInformation.CurrentRow.Index >= 0 Then
                        txtUnreg_LiftAcc.Text = dgvInformation.Rows(dgvInformation.CurrentRow.Index).Cells(0).Value.ToString.Trim
                    End If
                End If

        End Select

        pnlDGV.Visible = False

    End Sub

    Private Sub btnSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        PerformDGVSelection()
    End Sub

    Private Sub btnUnreg_SelectDoorAcc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnreg_SelectDoorAcc.Click
        PopulateDoorAccessibility()
        DGVMode = "D"
        pnlDGV.Visible = True
    End Sub

    Private Sub btnUnreg_SelectFloorAcc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnreg_SelectFloorAcc.Click
        PopulateLiftAccessibility()
        DGVMode = "L"
        pnlDGV.Visible = True
    End Sub

    ''' <summary>
    ''' Hides the lookup without changing any field.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        pnlDGV.Visible = False
    End Sub

    ''' <summary>
    ''' Digits are accepted only once a card number is shown. Control keys such as Backspace always
    ''' pass, and every other key is blocked.
    ''' </summary>
    Private Sub txtUnreg_CardPIN_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUnreg_CardPIN.KeyPress
        If IsNumeric(e.KeyChar) And Trim(txtUnreg_CardNo.Text) <> "" Then
            e.Handled = False
        ElseIf Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Left-pads a short PIN with zeros to four characters on leaving the box, e.g. 7 becomes 0007;
    ''' longer PINs are left alone.
    ''' </summary>
    Private Sub txtUnreg_CardPIN_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUnreg_CardPIN.Leave
        If Trim(txtUnreg_CardPIN.Text).Length < 4 Then
            txtUnreg_CardPIN.Text = txtUnreg_CardPIN.Text.PadLeft(4, "0")
        End If
    End Sub

    ''' <summary>
    ''' Finds every reader tied to the door access tag by matching Accessibility.DoorTag to
    ''' Reader.ReaderTag, and sends the card to each one. Each pipe-delimited row is UnitNo,
    ''' DoorTag, SetNo, ControllerType. Controller types 03, 06 and 09 are skipped unless car-park
    ''' access is checked, in which case they go through SendCardToControllerCP. Other readers get
    ''' SendCardToController unless their SetNo is 02.
    ''' </summary>
    Private Sub SendNewCards(ByVal CardNo As String, ByVal Acc As String)
        Dim sSQL As String = "SELECT Reader.UnitNo, Accessibility.DoorTag, Accessibility.SetNo , Reader.ControllerType FROM Accessibility " & _
                             "CROSS JOIN Reader " & QueryCtrlType_MFR & " AND Accessibility.DoorTag = Reader.ReaderTag AND Accessibility.AccTag = '" & SqlText(Acc) & "'"
        Dim colReaders As New ArrayList
        Dim dbReaders As New clsDB.clsDatabase
        Dim sData() As String

        dbReaders.DBServer = DBPath

        Try
            If Not dbReaders.ExecuteSQLQuery(sSQL, colReaders) Then
                MsgBox("Unable to load readers from database.")
                LOG.WriteErrLog(clsLogs.clsLogs.LogLevels.NORMAL, "frmCards - SendNewCards : Failed to retrieve info from Accessibility table <" & sSQL & ">")
                Exit Sub
            End If
            If colReaders.Count > 0 Then
                For i As Integer = 0 To colReaders.Count - 1
                    sData = Split(colReaders(i), "|")

                    If chkUnreg_CarPark.Checked = False Then
                        If sData(3) = "03" Or sData(3) = "06" Or sData(3) = "09" Then
                        ElseIf Not sData(2) = "02" Then
                            SendCardToController(CardNo, sData(0), sData(1), Acc)
                        End If
                    Else
                        If sData(3) = "03" Or sData(3) = "06" Or sData(3) = "09" Then 'carpark
                            SendCardToControllerCP(CardNo, sData(0), sData(1), Acc)
                        ElseIf Not sData(2) = "02" Then
                            SendCardToController(CardNo, sData(0), sData(1), Acc)
                        End If
                    End If
                Next

            End If

        Catch ex As Exception
            LOG.WriteErrLog(clsLogs.clsLogs.LogLevels.NORMAL, "frmCards - SendNewCards : " & ex.Message)
        Finally
            dbReaders.Close()

        End Try
    End Sub

    ''' <summary>
    ''' Builds and sends the add-card commands for one reader. The Cards row must already exist and
    ''' be linked through Accessibility to a ReaderTimezone entry for this reader and set; otherwise
    ''' nothing goes out. Only the first matching row is used, and after sending, SendBit is set to
    ''' 1.
    ''' </summary>
    Public Sub SendCardToController(ByVal CardNo As String, ByVal ReaderUnitNo As String, ByVal ReaderTag As String, ByVal CardAccTag As String)
        Dim sSQL As String
        Dim CNo As Long
        Dim sCNo As String
        Dim sQueue As String

        Dim sPW, sAcc, sSN, sEStamp As String
        Dim sMsg As String
        Dim colCardInfo As ArrayList
        Dim dbLatestCards As clsDB.clsDatabase
        Dim sData() As String
        Dim sLiftZone As String

        ' Unit numbers are three characters in the command, e.g. 7 becomes 007.
        If (ReaderUnitNo.Length < 3) Then
            ReaderUnitNo = ReaderUnitNo.PadLeft(3, "0")
        End If

        ' Command prefix "priority,unitCCA", e.g. QueuePrioMed 2 and unit 007 give 2,007CCA.
        sQueue = QueuePrioMed & "," & ReaderUnitNo & "CCA"

        ' check timezone linkage
        sSQL = "SELECT Cards.PIN, Accessibility.SetNo, Cards.SkipAPB, Cards.Expiry_Date FROM Cards INNER JOIN Accessibility ON Cards.AccTag = Accessibility.AccTag INNER JOIN ReaderTimezone ON Accessibility.DoorTag = ReaderTimezone.ReaderTag AND Accessibility.SetNo = ReaderTimezone.SetNo AND Accessibility.DoorTag = '" & SqlText(ReaderTag.Trim) & "' AND Cards.CardNo = '" & SqlText(CardNo.Trim) & "' AND Accessibility.AccTag = '" & SqlText(CardAccTag.Trim) & "'"
        colCardInfo = New ArrayList
        dbLatestCards = New clsDB.clsDatabase
        dbLatestCards.DBServer = DBPath

        Try
            If Not dbLatestCards.ExecuteSQLQuery(sSQL, colCardInfo) Then Exit Sub

            If colCardInfo.Count > 0 Then
                sData = Split(colCardInfo(0), "|")

                sPW = sData(0) 'pin
                sAcc = sData(1) ' accesscode
                sSN = sData(2) ' skip antipassback
                ' Mid from character 3 for 6 characters drops the first two digits of the stored
                ' eight-digit expiry.
                sEStamp = Mid(sData(3), 3, 6) ' expirydate yymmdd
                ' convert to hex
                If CardDigit = "1" Then
                    ' Converts the decimal card number to hex with at least six digits: 255 gives
                    ' FF, padded to 0000FF, and 1234567 gives 12D687. Non-numeric text makes
                    ' Convert.ToInt64 throw, the Catch logs it, and nothing is sent.
                    CNo = Convert.ToInt64(CardNo)
                    sCNo = CNo.ToString("X")

                    If sCNo.Length < 6 Then
                        sCNo = sCNo.PadLeft(6, "0")
                    End If
                Else
                    sCNo = CardNo
                End If

                ' check whether reader is of lift type, if it is, send lift zone also
                If IsLift(ReaderTag.Trim) Then ' lift
                    ' The lift command is prefix, card, expiry, set number and the two-digit lift
                    ' zone, with no PIN.
                    sLiftZone = GetLiftzoneNo(CardNo.Trim, ReaderTag.Trim)
                    sMsg = sQueue & sCNo & sEStamp & sAcc & sLiftZone
                    SendCmd.Invoke(sMsg)
                Else ' not lift
                    If sAcc = "02" Then ' exit reader
                        Exit Sub
                    End If
                    ' The door command is prefix, card, PIN and set number, e.g.
                    ' 2,007CCA0000FF123401.
                    sMsg = sQueue & sCNo & sPW & sAcc

                    SendCmd.Invoke(sMsg)

                    ' A follow-up CAE command ends in 03 when SkipAPB is 1 and in 00 otherwise. VB
                    ' converts the string for the comparison with 1, so "1" matches.
                    If sSN = 1 Then
                        sMsg = QueuePrioMed & "," & ReaderUnitNo & "CAE" & sCNo & "03"
                    Else
                        sMsg = QueuePrioMed & "," & ReaderUnitNo & "CAE" & sCNo & "00"
                    End If
                    SendCmd.Invoke(sMsg)
                End If

                ' Marks the card as sent by the card number as passed in, not the hex form,
                ' because the hex is kept in sCNo.
                sSQL = "UPDATE Cards SET SendBit = '1' WHERE CardNo = '" & SqlText(CardNo) & "'"

                If Not dbLatestCards.ExecuteSQLCommand(sSQL) Then
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            LOG.WriteErrLog(clsLogs.clsLogs.LogLevels.NORMAL, "frmCards - SendCardToController : " & ex.Message)
        Finally
            dbLatestCards.Close()

        End Try

    End Sub

    ''' <summary>
    ''' Car-park variant of SendCardToController. The query also returns ReaderTimezone.TZTag, and
    ''' commands go out only when that tag is FreeAccTZ. The CCA command carries the expiry and a
    ''' fixed 00 in place of PIN and set number.
    ''' </summary>
    Public Sub SendCardToControllerCP(ByVal CardNo As String, ByVal ReaderUnitNo As String, ByVal ReaderTag As String, ByVal CardAccTag As String)
        Dim sSQL As String
        Dim CNo As Long
        Dim sCNo As String
        Dim sQueue As String

        Dim sPW, sAcc, sSN, sEStamp As String
        Dim sMsg As String
        Dim colCardInfo As ArrayList
        Dim dbLatestCards As clsDB.clsDatabase
        Dim sData() As String


        If (ReaderUnitNo.Length < 3) Then
            ReaderUnitNo = ReaderUnitNo.PadLeft(3, "0")
        End If

        sQueue = QueuePrioMed & "," & ReaderUnitNo & "CCA"

        ' check timezone linkage
        sSQL = "SELECT Cards.PIN, Accessibility.SetNo, Cards.SkipAPB, Cards.Expiry_Date, ReaderTimezone.TZTag FROM Cards INNER JOIN Accessibility ON Cards.AccTag = Accessibility.AccTag INNER JOIN ReaderTimezone ON Accessibility.DoorTag = ReaderTimezone.ReaderTag AND Accessibility.SetNo = ReaderTimezone.SetNo AND Accessibility.DoorTag = '" & SqlText(ReaderTag.Trim) & "' AND Cards.CardNo = '" & SqlText(CardNo.Trim) & "' AND Accessibility.AccTag = '" & SqlText(CardAccTag.Trim) & "'"
        colCardInfo = New ArrayList
        dbLatestCards = New clsDB.clsDatabase
        dbLatestCards.DBServer = DBPath

        Try
            If Not dbLatestCards.ExecuteSQLQuery(sSQL, colCardInfo) Then Exit Sub

            If colCardInfo.Count > 0 Then
                sData = Split(colCardInfo(0), "|")

                sPW = sData(0) 'pin
                sAcc = sData(1) ' accesscode
                sSN = sData(2) ' skip antipassback
                sEStamp = sData(3)


                sEStamp = Mid(sEStamp, 3, 6) ' expirydate yymmdd
                ' The Cards row is keyed by the card number as stored, before any hex conversion.
                Dim StoredCardNo As String = CardNo
                ' convert to hex
                If CardDigit = "1" Then
                    CNo = Convert.ToInt64(CardNo)
                    sCNo = CNo.ToString("X")

                    ' CardNo itself is replaced by the hex text here, so the messages below carry
                    ' the hex form.
                    CardNo = sCNo
                    If CardNo.Length < 6 Then
                        CardNo = CardNo.PadLeft(6, "0")
                    End If
                End If

                ' A row linked to any other timezone tag sends nothing and leaves SendBit
                ' unchanged.
                If sData(4) = "FreeAccTZ" Then

                    sMsg = sQueue & CardNo & sEStamp & "00"
                    SendCmd.Invoke(sMsg)

                    If sSN = 1 Then
                        sMsg = QueuePrioMed & "," & ReaderUnitNo & "CAE" & CardNo & "03"
                    Else
                        sMsg = QueuePrioMed & "," & ReaderUnitNo & "CAE" & CardNo & "00"
                    End If
                    SendCmd.Invoke(sMsg)

                    sSQL = "UPDATE Cards SET SendBit = '1' WHERE CardNo = '" & SqlText(StoredCardNo) & "'"

                    If Not dbLatestCards.ExecuteSQLCommand(sSQL) Then
                        Exit Sub
                    End If

                End If

            End If


        Catch ex As Exception
            LOG.WriteErrLog(clsLogs.clsLogs.LogLevels.NORMAL, "frmCards - SendCardToController : " & ex.Message)
        Finally
            dbLatestCards.Close()

        End Try

    End Sub

    ''' <summary>
    ''' True when Reader has any row for this tag that also meets the QueryCtrlType_MF and
    ''' QueryCtrlType_L conditions. A failed query shows a message and returns False, so the door
    ''' command path is taken. An exception ends the function without a Return, which yields the
    ''' Boolean default False.
    ''' </summary>
    Private Function IsLift(ByVal sReaderTag As String) As Boolean
        Dim sSQL As String = "SELECT ControllerType FROM Reader " & QueryCtrlType_MF & " AND ReaderTag = '" & SqlText(sReaderTag) & "' AND " & QueryCtrlType_L
        Dim colReaderTag As New ArrayList
        Dim dbReaderTag As New clsDB.clsDatabase

        dbReaderTag.DBServer = DBPath

        Try
            If Not dbReaderTag.ExecuteSQLQuery(sSQL, colReaderTag) Then
                MsgBox("Unable to retrieve controller type from database.", MsgBoxStyle.Critical)
                LOG.WriteErrLog(clsLogs.clsLogs.LogLevels.NORMAL, "frmCards - IsLift : Failed to retrieve info from Reader table <" & sSQL & ">")
                Return False
            Else
                If colReaderTag.Count > 0 Then
                    Return True
                Else
                    Return False
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(clsLogs.clsLogs.LogLevels.NORMAL, "frmCards - IsLift : " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Looks up the card's lift access tag in Cards, then the zone set for that tag on this lift,
    ''' and formats it as two digits, e.g. 3 gives 03. No matching row gives 00, and a failed query
    ''' returns an empty string. If GetLiftAcc finds nothing, an empty tag goes into this query.
    ''' </summary>
    Private Function GetLiftzoneNo(ByVal CardNo As String, ByVal ReaderTag As String) As String
        Dim LiftAccTag As String = GetLiftAcc(CardNo)
        Dim sSQL As String = "SELECT LiftZoneSetNo FROM LiftAccessibility WHERE LiftAccTag = '" & SqlText(LiftAccTag) & "' AND LiftTag = '" & SqlText(ReaderTag) & "'"
        Dim colZoneNo As New ArrayList
        Dim dbZoneNo As clsDB.clsDatabase
        Dim sLiftZoneNo As String = ""
        Dim str() As String

        dbZoneNo = New clsDB.clsDatabase
        dbZoneNo.DBServer = DBPath

        Try
            If Not dbZoneNo.ExecuteSQLQuery(sSQL, colZoneNo) Then
                MsgBox("Unable to retrieve lift zone set no from database", MsgBoxStyle.Exclamation)
                Return sLiftZoneNo
            End If

            If colZoneNo.Count > 0 Then
                str = Split(colZoneNo(0), "|")
                sLiftZoneNo = String.Format("{0:00}", CInt(str(0)))
            Else
                sLiftZoneNo = "00"
            End If

            Return sLiftZoneNo

        Catch ex As Exception
            LOG.WriteErrLog(clsLogs.clsLogs.LogLevels.NORMAL, "frmDownloadCard - GetLiftzoneNo : " & ex.Message)
            Return sLiftZoneNo
        Finally
            dbZoneNo.Close()

        End Try
    End Function

    ''' <summary>
    ''' Returns field 0 of the card's LiftAccTag row. When the query fails or the card has no row,
    ''' it shows a message box and returns an empty string.
    ''' </summary>
    Private Function GetLiftAcc(ByVal CardNo As String)
        Dim LiftAccTag As String
        Dim dbLiftAcc As New clsDB.clsDatabase
        Dim sSQL As String = "SELECT LiftAccTag FROM Cards WHERE CardNo = '" & SqlText(CardNo) & "'"
        Dim colLiftAcc As New ArrayList
        Dim sLiftAcc() As String

        LiftAccTag = ""
        dbLiftAcc.DBServer = DBPath
        Try
            If Not dbLiftAcc.ExecuteSQLQuery(sSQL, colLiftAcc) Then
                MsgBox("Unable to retrieve lift accessibility tag from the database", MsgBoxStyle.Exclamation)
                Return LiftAccTag
            End If

            If colLiftAcc.Count > 0 Then
                sLiftAcc = Split(colLiftAcc(0), "|")
                LiftAccTag = sLiftAcc(0)
            Else
                MsgBox("No lift accessibility is found in the database", MsgBoxStyle.Exclamation)
            End If

            Return LiftAccTag

        Catch ex As Exception
            LOG.WriteErrLog(clsLogs.clsLogs.LogLevels.NORMAL, "frmDownloadCard - GetLiftAcc : " & ex.Message)
            Return LiftAccTag
        Finally
            dbLiftAcc.Close()

        End Try
    End Function

End Class
