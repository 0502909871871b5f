' Maintains access cards for this form: it deletes cards from the database and from every reader
' controller, fills the detail panel from the selected grid row, counts total and uploaded cards,
' and sends or withdraws a single card at one reader. Controllers are reached only through
' SendCmd, with strings of the form QueuePrioMed, a comma, a three-digit unit number, a command
' code (CCA, CAE, CCD) and the card data. When CardDigit is "1" the card number in these commands
' is upper-case hex padded to six digits, while the database keeps the stored decimal number. Each
' database method opens its own clsDatabase on DBPath and closes it in Finally. Selecting a grid
' row runs ClearData and then LoadCardsInfo, which in turn calls LoadPhotoCard.
Imports ITGSW01CliConfig.BitConverterLE
Imports System.IO
Imports System.Globalization
Imports ITGSW01CliConfig.LCM_Comm

Partial Public Class frmCards
    Inherits System.Windows.Forms.Form

#Region " Variable Declaration "
#Region " Global Variables "

#End Region
#Region " Controls "
#End Region

#End Region
#Region " Function / Methods "
#Region " DeleteCardInfo After deleting card from table Cards then update DBfields, CardLocation"
    ''' <summary>
    ''' Removes the card on the grid's current row. The steps run in this order: confirm, queue a
    ''' CCD delete to every reader unit, do the IMX cleanup, delete the Cards row, then the
    ''' CardLocation row, then the CP card. The controller deletes are queued before the IMX check,
    ''' which can still end the method before any database row is removed.
    ''' </summary>
    Private Sub DeleteCardInfo()
        Dim DB As clsDB.clsDatabase
        DB = New clsDB.clsDatabase
        DB.DBServer = DBPath

        Try
            If dgvCards_CardInfo.RowCount = 0 Then
                MsgBox("There are no card(s) for deletion!", MsgBoxStyle.Exclamation, "MAIS - Cards") : Exit Sub
            End If

            Dim itemList As ArrayList
            ' Cell 0 of the current row holds the card number. It is trimmed here for the
            ' controller commands, but the later DELETE statements read the cell again untrimmed.
            Dim CardNo As String = Trim(dgvCards_CardInfo.CurrentRow.Cells(0).Value.ToString)
            Dim strResult, strCmd As String
            strCmd = Nothing
            itemList = New ArrayList
            strResult = Nothing
            ' A non-empty staff number means the card is still assigned, so the user must confirm
            ' before it is deleted.
            If txtCards_StfNo.Text <> "" Then
                If MsgBox("There is a staff assigned to this card. Do you want to continue?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            End If
            '//Load Array List with unit no from table Reader
            strResult = "SELECT UnitNo FROM Reader"
            ' ExecuteSQLQuery fills itemList with one string per row, with fields joined by "|".
            ' The reader loop below splits on that character to get UnitNo.
            If DB.ExecuteSQLQuery(strResult, itemList) = False Then MsgBox("Unable load unit number from database", MsgBoxStyle.Exclamation, FrmTitle) : Exit Sub

            If itemList.Count > 0 Then
                ' Converts the decimal card number to hex for the controller. For example, 255
                ' becomes "FF" and then "0000FF", and 1234567 becomes "12D687". Longer hex values
                ' are left as they are.
                If CardDigit = "1" Then
                    CardNo = Convert.ToInt64(CardNo).ToString("X").PadLeft(6, "0")
                End If

                For i As Integer = 0 To itemList.Count - 1
                    Dim SpiltArg() = Split(itemList(i), "|")
                    Dim UnitNoStr As String
                    ' Controllers expect three-digit unit numbers, so "7" becomes "007" and "12"
                    ' becomes "012". The command for card 255 at unit 7 is then QueuePrioMed &
                    ' ",007CCD0000FF".
                    If SpiltArg(0).Length < 3 Then
                        UnitNoStr = SpiltArg(0).PadLeft(3, "0")
                    Else
                        UnitNoStr = SpiltArg(0)
                    End If

                    '//Delete Downloaded Card to Controller
                    strCmd = QueuePrioMed & "," & UnitNoStr & "CCD" & CardNo
                    SendCmd(strCmd)
                Next

            End If

            '//Remove Information from Table Card
            strResult = "DELETE FROM Cards WHERE CardNo = '" & dgvCards_CardInfo.CurrentRow.Cells(0).Value.ToString.Replace("'", "''") & "'"

            ' IMX records are removed only when the IMXcess module is licensed and the IMX box is
            ' ticked. If CheckDelIMXCard returns False, the method exits before the Cards row is
            ' deleted. These calls use the decimal number from the text box, not the hex form.
            If arrModule.IndexOf("IMXcess") >= 0 And chkCards_IMX.Checked = True Then
                If CheckDelIMXCard(txtCards_CardNo.Text.Trim) = True Then
                    ' The IMX tables are keyed by the stored (decimal) card number.
                    RemoveIMXCards(txtCards_CardNo.Text.Trim)
                    RemoveFlrSelTag(txtCards_CardNo.Text.Trim)
                    RemoveCardSerial(txtCards_CardNo.Text.Trim)
                Else
                    Exit Sub
                End If
            End If

            ' A failed Cards delete logs the SQL and exits, so CardLocation, the CP card, the
            ' audit trail and the grid refresh are all skipped.
            If Not DB.ExecuteSQLCommand(strResult) Then
                MsgBox("Unable to delete record from database", MsgBoxStyle.Exclamation, FrmTitle) : LOG.WriteErrLog(errLev.crtErr, "frmCards - DeleteCardInfo : Failed to delete info from Card table <" & strResult & ">") : Exit Sub
            Else
                ' The later steps read cell 0 of the current row again, so they rely on the grid
                ' still pointing at the same row after this refresh.
                RefreshCardsInfo(2, dgvCards_CardInfo.CurrentRow.Cells(0).Value.ToString)
            End If

            '//Remove Information from Table CardLocation
            strResult = "DELETE FROM CardLocation WHERE CardNo = '" & dgvCards_CardInfo.CurrentRow.Cells(0).Value.ToString.Replace("'", "''") & "'"
            ' A failed CardLocation delete only warns the user; the CP delete, the audit entry and
            ' the refresh still run.
            If Not DB.ExecuteSQLCommand(strResult) Then
                MsgBox("Unable to delete card location record from database", MsgBoxStyle.Exclamation, FrmTitle)
            End If

            DeleteCPCard("D"c)

            '//Create Audit Trail : Card Delete
            AuditTrail(0, 2, dgvCards_CardInfo.CurrentRow.Cells(0).Value.ToString)

            MsgBox("Delete successful", MsgBoxStyle.Exclamation, FrmTitle)

            '//Refresh Personnel Control Info
            SetControl_Card("D"c)

            '//Refresh
            RefreshCardGrid()

        Catch ex As Exception
            ' Any exception ends the deletion part-way with only a log entry and no message to the
            ' user.
            LOG.WriteErrLog(errLev.crtErr, "frmCards - DeleteCardInformation : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

#End Region
#Region " Load Photo From Photo Table "
    ''' <summary>
    ''' Shows the photo whose tag matches PhotoName in picCards_CardPhoto. The picture is cleared
    ''' first, so an empty tag, a failed query or an unreadable image all leave the box blank.
    ''' </summary>
    Private Sub LoadPhotoCard(ByVal PhotoName As String)
        Dim DB As clsDB.clsDatabase
        DB = New clsDB.clsDatabase
        DB.DBServer = DBPath

        Try
            '//Clear Picture
            picCards_CardPhoto.Image = Nothing

            If PhotoName = "" Then Exit Sub

            Dim PhotoStrm As New MemoryStream
            Dim strQuery As String

            strQuery = "SELECT Photo FROM Photo WHERE PhotoTag = '" & PhotoName.Replace("'", "''") & "'"

            ' After a failed query the stream is still passed to Image.FromStream. If the stream
            ' holds no image data, that call throws, and the Catch logs the error.
            If Not DB.ExecuteSQLImage(strQuery, PhotoStrm) Then
                MsgBox("Unable to load photo from database!", MsgBoxStyle.Exclamation, FrmTitle)
            End If

            picCards_CardPhoto.Image = Image.FromStream(PhotoStrm)

        Catch ex As Exception
            LOG.WriteErrLog(errLev.crtErr, "frmCards - LoadPhotoCard(): " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

#End Region
#Region " Load Card Information from DBfield "
    ''' <summary>
    ''' Copies the current grid row into the detail controls and looks up the linked personnel,
    ''' skip-APB and IMX data. Grid cells are read by position: 0 is the card number, 1 the staff
    ''' number, 2 the PIN, 4 the expiry date and 5 door access. Cells 6 and 7 depend on which
    ''' modules are enabled.
    ''' </summary>
    Private Sub LoadCardsInfo(ByVal CardNo As String)
        Dim SkipAPB As String = Nothing
        Dim DTpickerFormat As DateTimeFormatInfo = New CultureInfo("en-US", False).DateTimeFormat
        Dim DB As New clsDB.clsDatabase

        DB.DBServer = DBPath

        Try
            txtCards_CardNo.Text = dgvCards_CardInfo.CurrentRow.Cells(0).Value
            txtCards_StfNo.Text = dgvCards_CardInfo.CurrentRow.Cells(1).Value
            txtCards_PIN.Text = dgvCards_CardInfo.CurrentRow.Cells(2).Value

            'Get Joined Date
            GetJoinedDate(CardNo)

            Dim strExp As String
            strExp = dgvCards_CardInfo.CurrentRow.Cells(4).Value
            ' Swaps the first two three-character parts of the grid's expiry text so it parses as
            ' en-US month/day/year. For example, "25/12/2024" becomes "12/25/2024". This assumes
            ' two-digit day and month values, each followed by one separator.
            strExp = Mid(strExp, 4, 3) & Mid(strExp, 1, 3) & Mid(strExp, 7, 4)
            dtpCards_ExpDate.Value = Convert.ToDateTime(strExp, DTpickerFormat) ' Get Expiry Date 

            txtCards_DoorAcc.Text = dgvCards_CardInfo.CurrentRow.Cells(5).Value

            ' The grid has an extra lift-access column in position 6 when Lift, Demo or LiftLimit
            ' is enabled, which pushes card type to column 7.
            If arrModule.IndexOf("Lift") >= 0 Or arrModule.IndexOf("Demo") >= 0 Or arrModule.IndexOf("LiftLimit") >= 0 Then
                txtCards_LiftAcc.Text = dgvCards_CardInfo.CurrentRow.Cells(6).Value
                cboCards_CardType.SelectedIndex = cboCards_CardType.Items.IndexOf(dgvCards_CardInfo.CurrentRow.Cells(7).Value)
            Else
                cboCards_CardType.SelectedIndex = cboCards_CardType.Items.IndexOf(dgvCards_CardInfo.CurrentRow.Cells(6).Value)
            End If

            If txtCards_CardNo.Text.Trim <> "" Then
                '//Get Personnel Info
                Dim SAPBStr As String = "Select Cards.skipAPB, Personnel.Name, Personnel.PhotoTag, Department.DeptDesc, Position.PostDesc FROM Cards INNER JOIN Personnel ON Cards.StaffNo = Personnel.StaffNo INNER JOIN Department on Personnel.DeptTag = Department.DeptTag INNER JOIN Position on Personnel.PostTag = Position.PostTag WHERE Cards.CardNo = '" & CStr(dgvCards_CardInfo.CurrentRow.Cells(0).Value).Replace("'", "''") & " '"
                Dim arrResult As New ArrayList
                Dim SpiltResult() As String = Nothing
                ' strResult is the CP_Card skip-APB value and defaults to "0" when CP_Card has no
                ' row for the card. It is passed to cbbSkipAPBStatus together with Cards.skipAPB.
                Dim arrSkipAPB As New ArrayList, strResult As String = 0
                Dim SelectSQL As String = "SELECT SkipAPB FROM CP_Card WHERE CardNo = '" & CStr(dgvCards_CardInfo.CurrentRow.Cells(0).Value).Replace("'", "''") & " '"

                If Not DB.ExecuteSQLQuery(SelectSQL, arrSkipAPB) Then LOG.WriteErrLog(errLev.crtErr, "frmCards - LoadCardInfo : Unable to retrieve SkipAPB info from table Cards <" & SelectSQL & ">")
                If arrSkipAPB.Count > 0 Then
                    Dim SpiltCSkipAPB() As String = Split(arrSkipAPB(0), "|")
                    strResult = Trim(SpiltCSkipAPB(0))
                End If

                ' The CP access box reflects whether the trimmed card number is in the in-memory
                ' CPCards list, not a database query.
                Select Case CPCards.IndexOf(Trim(dgvCards_CardInfo.CurrentRow.Cells(0).Value))
                    Case Is >= 0
                        chkCards_CPAccess.Checked = True
                    Case Else
                        chkCards_CPAccess.Checked = False
                End Select

                If DB.ExecuteSQLQuery(SAPBStr, arrResult) Then

                    If arrResult.Count > 0 Then
                        SpiltResult = Split(arrResult(0), "|")

                        '//Load Photo - photo tag
                        Call LoadPhotoCard(Trim(SpiltResult(2)))

                        '//Load Personel Info
                        txtCards_Name.Text = Trim(SpiltResult(1))

                        SkipAPB = Trim(SpiltResult(0))
                        cbbSkipAPBStatus(SkipAPB, strResult)

                        txtCards_Dept.Text = Trim(SpiltResult(3))
                        txtCards_Post.Text = Trim(SpiltResult(4))

                        ' IMXcess details load only when the personnel join returned a row.
                        If arrModule.IndexOf("IMXcess") >= 0 Then
                            LoadIMXcessCardInfo(Trim(dgvCards_CardInfo.CurrentRow.Cells(0).Value))
                        End If
                    End If
                End If
            Else
                ' With no card number, the personnel fields are blanked and skip-APB is set to
                ' "None".
                picCards_CardPhoto.Image = Nothing
                txtCards_Name.Text = ""
                txtCards_Dept.Text = ""
                txtCards_Post.Text = ""
                cbbCard_SkipAPB.SelectedItem = "None"
                btnCards_ResetSkipAPB.Visible = True
            End If

            ' Replaces the real PIN with a fixed mask whenever the PIN box is in password mode.
            If txtCards_PIN.PasswordChar = "*" Then txtCards_PIN.Text = "******"
            '//Set Color Panel
            PnlTrans_Col.BackColor = Color.FromName(CardTypeColorList(cboCards_CardType.SelectedIndex))
        Catch ex As Exception
            LOG.WriteErrLog(errLev.crtErr, "frmCards - LoadCardsInfo : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

#End Region
#Region " Check Selected Row Index Changed "
    ''' <summary>
    ''' Reloads the detail panel for the clicked row. Multi-row selection disables the
    ''' personnel-card button. The extension button is always disabled on a click; only the key
    ''' handler turns it back on.
    ''' </summary>
    Private Sub dgvCards_CardInfo_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCards_CardInfo.CellClick
        Try
            If dgvCards_CardInfo.SelectedRows.Count > 1 Then
                tsbtnCards_PersonnelCard.Enabled = False
            Else
                tsbtnCards_PersonnelCard.Enabled = True
            End If

            BtnExt_Cards.Enabled = False    'disable card extension button

            '//Clear Info
            ClearData()

            If dgvCards_CardInfo.RowCount > 0 Then
                ' CardsCol keeps the current row index for use elsewhere in the form.
                CardsCol = dgvCards_CardInfo.CurrentCell.RowIndex
                LoadCardsInfo(dgvCards_CardInfo.CurrentRow.Cells(0).Value)
            End If

        Catch ex As Exception
            LOG.WriteErrLog(errLev.crtErr, "frmCards - dgvCards_CardInfo_CellClick(): " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Handles both KeyDown and KeyUp, so the panel is reloaded twice per key press. The KeyUp pass
    ''' shows the row that arrow-key navigation has just moved to.
    ''' </summary>
    Private Sub dgvCards_CardInfo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvCards_CardInfo.KeyUp, dgvCards_CardInfo.KeyDown
        Try
            If dgvCards_CardInfo.SelectedRows.Count > 1 Then
                tsbtnCards_PersonnelCard.Enabled = False
            Else
                tsbtnCards_PersonnelCard.Enabled = True
            End If

            ' The extension button is enabled while at least one row is selected.
            If dgvCards_CardInfo.SelectedRows.Count > 0 Then
                BtnExt_Cards.Enabled = True    'enable card extension button
            Else
                BtnExt_Cards.Enabled = False    'disable card extension button
            End If

            '//Clear Info
            ClearData()

            If dgvCards_CardInfo.RowCount > 0 Then
                CardsCol = dgvCards_CardInfo.CurrentCell.RowIndex
                LoadCardsInfo(dgvCards_CardInfo.CurrentRow.Cells(0).Value)
            End If

        Catch ex As Exception
            LOG.WriteErrLog(errLev.crtErr, "frmCards - dgvCards_CardInfo_CellClick(): " & ex.Message)
        End Try

    End Sub

#End Region
#Region " Check Is Card No In Database "
    ''' <summary>
    ''' Returns True when at least one Cards row has this card number. A failed query or an
    ''' exception also gives False, so the caller cannot tell an error from an unused number.
    ''' </summary>
    Private Function IsCardNoUsed(ByVal CardNo As String) As Boolean
        Dim Result As Boolean = False
        Dim strResult As String = "SELECT CardNo FROM Cards WHERE CardNo = '" & CardNo.Trim.Replace("'", "''") & "'"
        Dim Itemlist As New ArrayList
        Dim DB As New clsDB.clsDatabase
        DB.DBServer = DBPath
        Try

            If Not DB.ExecuteSQLQuery(strResult, Itemlist) Then
                MsgBox("Unable to retrieve Position information from Personnel", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(errLev.crtErr, "frmCards - IsCardNoUsed : Failed to retrieve info from Cards table <" & strResult & ">")
                Return Result
            End If
            If Itemlist.Count > 0 Then
                Result = True
            Else
                Result = False
            End If
            Return Result
        Catch ex As Exception
            LOG.WriteErrLog(errLev.crtErr, "frmCards - IsCardNoUsed(): " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Function

#End Region
#Region " Count Uploaded Card"
    ''' <summary>
    ''' Shows the number of rows with SendBit '1'. The condition is appended after the WHERE clause,
    ''' so it must be empty or begin with " AND", for example " AND CardType &lt;&gt;'TMP'".
    ''' </summary>
    Private Sub CountUploadedCard(ByVal condition As String)
        Dim strResult As String
        Dim listResult As ArrayList
        Dim DB As New clsDB.clsDatabase

        DB.DBServer = DBPath
        Try
            strResult = "SELECT SendBit FROM Cards WHERE SendBit = '1' " & condition & ""
            listResult = New ArrayList

            If Not DB.ExecuteSQLQuery(strResult, listResult) Then
                MsgBox("Unable to count uploaded cards", MsgBoxStyle.OkOnly, FrmTitle)
            Else
                txtCards_UploadedCard.Text = listResult.Count
            End If
        Catch ex As Exception
            LOG.WriteErrLog(errLev.crtErr, "frmCards - CountUploadedCard : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub
#End Region
#Region " Count IMXcess Total Cards "
    ''' <summary>
    ''' Shows the IMX_CardSerial row count as both the total and the uploaded count.
    ''' </summary>
    Private Sub IMXtotalCards()
        Dim strResult As String
        Dim listResult As ArrayList
        Dim DB As New clsDB.clsDatabase
        Dim SpiltArg() As String

        DB.DBServer = DBPath
        Try
            strResult = "SELECT Count(CardNo) FROM IMX_CardSerial"
            listResult = New ArrayList

            If Not DB.ExecuteSQLQuery(strResult, listResult) Then
                MsgBox("Unable to count total IMXcess cards", MsgBoxStyle.Exclamation, FrmTitle)
            Else
                ' Count() returns a single row, so the first field of row 0 is the count.
                SpiltArg = Split(listResult(0), "|")
                txtCards_TotalCards.Text = SpiltArg(0)
                txtCards_UploadedCard.Text = SpiltArg(0)
            End If
        Catch ex As Exception
            LOG.WriteErrLog(errLev.crtErr, "frmCards - IMXtotalCards() : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub
#End Region
#Region " Count Total Card "
    ''' <summary>
    ''' Shows the number of Cards rows. The condition is appended directly after the table name, so
    ''' it must be empty or a full WHERE clause.
    ''' </summary>
    Private Sub TotalCards(ByVal condition As String)
        Dim strResult As String
        Dim listResult As ArrayList
        Dim DB As New clsDB.clsDatabase
        Dim SpiltArg() As String
        DB.DBServer = DBPath

        Try
            strResult = "SELECT Count(CardNo) FROM Cards " & condition & ""
            listResult = New ArrayList

            If Not DB.ExecuteSQLQuery(strResult, listResult) Then
                MsgBox("Unable to count total cards", MsgBoxStyle.OkOnly, FrmTitle)
            Else
                SpiltArg = Split(listResult(0), "|")
                txtCards_TotalCards.Text = SpiltArg(0)
            End If
        Catch ex As Exception
            LOG.WriteErrLog(errLev.crtErr, "frmCards - TotalCards : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub
#End Region
#Region " Delete Card To Controller "
    ''' <summary>
    ''' Marks the card as not sent and queues a CCD delete for one reader unit. The UPDATE text is
    ''' built before the hex conversion, so it always uses the stored decimal number. If the update
    ''' fails, no command is sent.
    ''' </summary>
    Public Sub DeleteCardToController(ByVal CardNo As String, ByVal ReaderUnitNo As String)
        Dim strCmd As String, strResult As String
        Dim DB As New clsDB.clsDatabase
        strResult = "UPDATE Cards SET SendBit = '0' WHERE CardNo = '" & CardNo.Trim.Replace("'", "''") & "'"
        DB.DBServer = DBPath

        Try
            If CardDigit = "1" Then
                CardNo = Convert.ToInt64(CardNo).ToString("X")
                If CardNo.Length < 6 Then CardNo = CardNo.PadLeft(6, "0")
            End If

            If Not DB.ExecuteSQLCommand(strResult) Then LOG.WriteErrLog(errLev.crtErr, "frmCards - DeleteCardToController : Failed to update info to Cards table <" & strResult & ">") : Exit Sub

            ' Recounts uploaded cards, excluding TMP cards, so the uploaded-card box reflects the
            ' cleared SendBit.
            CountUploadedCard(" AND CardType <>'TMP'")

            If ReaderUnitNo.Length < 3 Then ReaderUnitNo = ReaderUnitNo.PadLeft(3, "0")
            '//Delete Selected Card  Since Only Level Have Changed
            strCmd = QueuePrioMed & "," & ReaderUnitNo & "CCD" & CardNo.Trim
            SendCmd(strCmd)
        Catch ex As Exception
            LOG.WriteErrLog(errLev.crtErr, "frmCards - DeleteCardToController : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

#End Region
#Region " Send Card To Controller "
    ''' <summary>
    ''' Queues a card add (CCA) to one reader, then sets SendBit to '1' and recounts uploaded cards.
    ''' Only the first row of the join is used. The join matches the card, its access tag and the
    ''' reader's timezone set, and excludes set '02'. If the query finds nothing, nothing is sent
    ''' and SendBit is unchanged.
    ''' </summary>
    Public Sub SendCardToController(ByVal CardNo As String, ByVal ReaderUnitNo As String, ByVal ReaderTag As String, ByVal CardAccTag As String)
        If ReaderUnitNo.Length < 3 Then ReaderUnitNo = ReaderUnitNo.PadLeft(3, "0")

        Dim strCardNo, strResult As String, strCmd As String = QueuePrioMed & "," & ReaderUnitNo & "CCA", SetNo As String, strPINNo As String, SkipAPB As String
        Dim SpiltArg(), ExpiryDate As String
        strResult = "SELECT Cards.PIN, Accessibility.SetNo, Cards.SkipAPB, Cards.Expiry_Date FROM Cards INNER JOIN Accessibility ON Cards.AccTag = Accessibility.AccTag INNER JOIN ReaderTimezone ON Accessibility.DoorTag = ReaderTimezone.ReaderTag AND Accessibility.SetNo = ReaderTimezone.SetNo AND Accessibility.DoorTag = '" & ReaderTag.Trim.Replace("'", "''") & "' AND Cards.CardNo = '" & CardNo.Trim.Replace("'", "''") & "' AND Accessibility.AccTag = '" & CardAccTag.Trim.Replace("'", "''") & "' WHERE ReaderTimezone.SetNo <> '02'"
        Dim Result As New ArrayList, DB As New clsDB.clsDatabase, LiftzoneNo As String
        DB.DBServer = DBPath

        Try
            If Not DB.ExecuteSQLQuery(strResult, Result) Then Exit Sub
            If Result.Count > 0 Then
                SpiltArg = Split(Result(0), "|")
                strPINNo = SpiltArg(0)
                SetNo = SpiltArg(1)
                SkipAPB = SpiltArg(2)
                ' Takes six characters starting at the third as the controller expiry. A stored
                ' value of "20241231" would give "241231".
                ExpiryDate = Mid(SpiltArg(3), 3, 6)

                If CardDigit = "1" Then
                    strCardNo = Convert.ToInt64(CardNo).ToString("X")
                    If strCardNo.Length < 6 Then strCardNo = strCardNo.PadLeft(6, "0")
                Else
                    strCardNo = CardNo
                End If

                '//Assign Card Lift Access
                If IsLift(ReaderTag.Trim) = True Then
                    ' Lift readers take expiry, set number and lift zone instead of a PIN. With no
                    ' lift zone the card is neither sent nor marked as sent.
                    LiftzoneNo = GetLiftzoneNo(CardNo.Trim, ReaderTag.Trim)
                    If LiftzoneNo = "" Then Exit Sub
                    strCmd = strCmd & strCardNo & ExpiryDate & SetNo & LiftzoneNo ' add 24/11/2016

                    '//Send Command
                    SendCmd(strCmd)
                Else
                    ' Set "02" is never sent to a door reader. The query above already excludes
                    ' that set.
                    If SetNo = "02" Then Exit Sub
                    strCmd = strCmd & strCardNo & strPINNo & SetNo

                    '//Send Command
                    SendCmd(strCmd)
                    ' A door card is followed by a CAE command that sets its anti-passback mode:
                    ' "03" when SkipAPB is 1, otherwise "00".
                    If SkipAPB = 1 Then
                        strCmd = QueuePrioMed & "," & ReaderUnitNo & "CAE" & strCardNo & "03" ' add 14/11/2016
                    Else
                        strCmd = QueuePrioMed & "," & ReaderUnitNo & "CAE" & strCardNo & "00" ' add 14/11/2016
                    End If

                    SendCmd(strCmd) 'add 14/11/2016
                End If

                ' SendBit is updated only after the commands are queued. If this update fails, the
                ' method exits before the uploaded count is refreshed.
                strResult = "UPDATE Cards SET SendBit = '1' WHERE CardNo = '" & CardNo.Replace("'", "''") & "'"

                If Not DB.ExecuteSQLCommand(strResult) Then Exit Sub

                CountUploadedCard(" AND CardType <>'TMP'")
            End If
        Catch ex As Exception
            LOG.WriteErrLog(errLev.crtErr, "frmCards - SendCardToController : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

#End Region
#End Region

End Class
