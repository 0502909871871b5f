' Creates and deletes access cards in the Cards table from two tabs: one adds temporary cards,
' singly or as a numbered range, and the other creates or deletes a batch of cards across a
' numbered range. On load, and again on every tab change, the form sets the card-number width from
' CardDigit and applies defaults through SetFormDefault. Each button validates its inputs, asks
' IsCardsMaxed for room, and then walks the range card by card. For each card a helper checks
' whether the number exists and otherwise inserts it, and the next number is rebuilt from the
' start number and zero-padded. The caller must set DBPath, CardDigit, MaxCards, arrModule and
' User before showing the form. Every database helper opens its own clsDatabase and closes it in a
' Finally block.
Imports ITGSW01CliConfig
Imports clsDB
Imports LORVARENHotelAccessV2.cIMXcess

''' <summary>
''' The public fields below are the form's inputs and are read throughout, so they must be filled in
''' before the form is shown.
''' </summary>
Public Class frmAdvCards
    Dim S_Staff As String
    Private LOG As New clsLogs.clsLogs
    Private SysGroup As String = Nothing
    ''' <summary>
    ''' Card type codes that run parallel to the descriptions in cboCardType, so that index i in
    ''' this array is the code for combo item i; LoadCardType fills it and CheckBatchCardNo reads
    ''' it.
    ''' </summary>
    Private CardType() As String

    ''' <summary>
    ''' Upper limit compared against the total row count of Cards in IsCardsMaxed; left at its
    ''' default of 0, every check reports the limit as reached, because any count is at least 0.
    ''' </summary>
    Public MaxCards As Integer

    ''' <summary>
    ''' Assigned to DBServer on every clsDatabase created here and handed on to the selection
    ''' dialogs.
    ''' </summary>
    Public DBPath As String
    Public Condition As String = Nothing
    ''' <summary>
    ''' Module names that switch features on: "Lift", "LiftLimit" or "Demo" shows the lift controls
    ''' and adds a lift prompt, while "CarPark", "CarParkLimit" or "Demo" enables car park records.
    ''' </summary>
    Public arrModule As New ArrayList
    Private FrmTitle As String = "MAIS 2 Client"
    ''' <summary>
    ''' "1" selects 10-digit card numbers; any other value, including Nothing, selects 6-digit
    ''' numbers for input length, padding and range stepping.
    ''' </summary>
    Public CardDigit As String
    ''' <summary>
    ''' Stored as the user column of every AuditTrail row written by this form.
    ''' </summary>
    Public User As String

    Private Sub fAdvCards_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Width chosen once here and matched by the Leave handlers, which pad to the same
            ' number of digits.
            If CardDigit = "1" Then
                txtBatch_ToCard.MaxLength = 10
                txtBatch_FrmCard.MaxLength = 10
                txtSingle_CardNo.MaxLength = 10
                txtFrm_CardNo.MaxLength = 10
                txtTo_CardNo.MaxLength = 10
            Else
                txtBatch_ToCard.MaxLength = 6
                txtBatch_FrmCard.MaxLength = 6
                txtSingle_CardNo.MaxLength = 6
                txtFrm_CardNo.MaxLength = 6
                txtTo_CardNo.MaxLength = 6
            End If

            ' Runs after the lengths are set; it also fires radio CheckedChanged handlers that
            ' clear the card boxes.
            Call SetFormDefault()

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "fAdvCards - fAdvCards_Load : " & ex.Message)
        End Try
    End Sub

#Region "Temporary Cards"
    ''' <summary>
    ''' - this function will be used to determine whether the user are trying to create single temporary card
    ''' </summary>
    Private Sub rbtnSingleTempCard_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnSingleTempCard.CheckedChanged, rbtnRangeTempCard.CheckedChanged

        Try
            ' Reading .name from an Object is late bound, which VB allows only with Option Strict
            ' Off; the branch depends on which button raised the event, not on its Checked value.
            Dim rbName As Object = sender.name

            ' Both radio buttons share this handler, and CheckedChanged is raised for the button
            ' losing its check as well as the one gaining it, so one click can run this twice.
            If rbName = "rbtnSingleTempCard" Then
                txtSingle_CardNo.Enabled = True
                txtFrm_CardNo.Enabled = False
                txtTo_CardNo.Enabled = False

            ElseIf rbName = "rbtnRangeTempCard" Then
                txtSingle_CardNo.Enabled = False
                txtFrm_CardNo.Enabled = True
                txtTo_CardNo.Enabled = True

            End If

            ' Clears the single, from and to boxes and the temp progress display whenever the mode
            ' changes.
            Call SetDefaultControl("TMP")
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "frmAdvCards - rbtnSingleTempCard_CheckedChanged : " + ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' - to create temporary card /(s)
    ''' - checking existing database.
    ''' - if temp card is already exist, get the user to re-entered other temp card no.
    ''' </summary>
    Private Sub btnTempCreateCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTempCreateCard.Click
        Try
            ' Validation stops at the first empty required box and focuses it, so the user fixes
            ' one field at a time.
            If rbtnSingleTempCard.Checked = True Then
                If txtSingle_CardNo.Text = "" Then
                    MsgBox("Please enter the temporary card number to create!", MsgBoxStyle.Exclamation, FrmTitle)
                    txtSingle_CardNo.Focus()
                    Exit Sub
                End If
            ElseIf rbtnRangeTempCard.Checked = True Then
                If txtFrm_CardNo.Text = "" Then
                    MsgBox("Please enter the temporary card start number to create!", MsgBoxStyle.Exclamation, FrmTitle)
                    txtFrm_CardNo.Focus()
                    Exit Sub
                End If
                If txtTo_CardNo.Text = "" Then
                    MsgBox("Please enter the temporary card end number to create!", MsgBoxStyle.Exclamation, FrmTitle)
                    txtTo_CardNo.Focus()
                    Exit Sub
                End If
                ' Compared as Long numbers, so equal values pass and make a one-card range; for
                ' example 000100 to 000100 creates one card.
                If CLng(txtTo_CardNo.Text) < CLng(txtFrm_CardNo.Text) Then
                    MsgBox("The value for 'To Card No' must be greater than 'From Card No.", MsgBoxStyle.Exclamation, FrmTitle)
                    txtTo_CardNo.Focus()
                    Exit Sub
                End If
            End If

            ' Nothing is written until the user confirms; on No the code falls through to the
            ' reset below.
            If MsgBox("Create temporary card(s)?", MsgBoxStyle.YesNo, FrmTitle) = MsgBoxResult.Yes Then
                If rbtnSingleTempCard.Checked = True Then
                    ' A single card needs room for one card, so one check is enough; range
                    ' creation checks again for each card inside CreateTemporaryCards.
                    If Not (IsCardsMaxed()) Then
                        ' The box text is passed ByRef, but the box itself is read again inside
                        ' CheckCardNo, so overwriting the argument does not change the box.
                        Call CheckCardNo(txtSingle_CardNo.Text)
                    End If

                ElseIf rbtnRangeTempCard.Checked = True Then

                    If Not (IsCardsMaxed()) Then
                        Call CreateTemporaryCards(txtFrm_CardNo.Text, txtTo_CardNo.Text)
                    End If

                End If


            End If
            ' Reached after the confirmation prompt whichever answer was given, so the boxes are
            ' empty afterwards even when creation was declined.
            Call SetDefaultControl("TMP")

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "frmAdvCards - btnTempCreateCard : " + ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' - to add 0 before entering any temporary card with less than 6 digit.
    ''' - temp card format should be either 6 or 10 digits, depends on the card numbers entered
    ''' </summary>
    Private Sub txtTo_CardNo_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTo_CardNo.Leave
        Try
            If CardDigit = "1" Then
                If txtTo_CardNo.Text <> "" Then
                    ' CInt drops leading zeros and the format pads back to ten digits, so "42"
                    ' becomes "0000000042"; text that does not parse throws, the exception is
                    ' logged, and the box is left as typed.
                    txtTo_CardNo.Text = String.Format("{0:0000000000}", CInt(txtTo_CardNo.Text))
                End If
            Else
                If txtTo_CardNo.Text <> "" Then
                    ' Six-digit form of the same step: "42" becomes "000042", and "000042" stays
                    ' unchanged because parsing and padding are repeated.
                    txtTo_CardNo.Text = String.Format("{0:000000}", CInt(txtTo_CardNo.Text))
                End If
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "frmAdvCards - txtTo_CardNo_Leave : " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' - to add 0 before entering any temporary card with less than 6 digit.
    ''' - temp card format should be either 6 or 10 digits, depends on the card numbers entered
    ''' </summary>
    Private Sub txtFrm_CardNo_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFrm_CardNo.Leave
        Try
            If CardDigit = "1" Then
                If txtFrm_CardNo.Text <> "" Then
                    ' Keeps the start number the same width as the end number, so the range loop
                    ' and database comparisons use matching text.
                    txtFrm_CardNo.Text = String.Format("{0:0000000000}", CInt(txtFrm_CardNo.Text))
                End If
            Else
                If txtFrm_CardNo.Text <> "" Then
                    ' Same six-digit padding as the end box; an empty box is skipped because
                    ' CInt("") would throw.
                    txtFrm_CardNo.Text = String.Format("{0:000000}", CInt(txtFrm_CardNo.Text))
                End If
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "frmAdvCards - txtFrm_CardNo_Leave : " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shares the KeyPress events of all five card-number boxes with txtBox_KeyPress, so both
    ''' handlers run on each key.
    ''' </summary>
    Private Sub KeyPressChecking(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTo_CardNo.KeyPress, txtFrm_CardNo.KeyPress, txtSingle_CardNo.KeyPress, txtBatch_ToCard.KeyPress, txtBatch_FrmCard.KeyPress
        ' Chr(48) to Chr(57) are the ASCII digits 0 to 9; Backspace and Enter are let through and
        ' every other key is swallowed by setting Handled.
        If Not ((e.KeyChar >= Chr(48) And e.KeyChar <= Chr(57)) Or e.KeyChar = ControlChars.Back Or e.KeyChar = ControlChars.Cr) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' - to add 0 before entering any temporary card with less than 6 digit.
    ''' - temp card format should be either 6 or 10 digits, depends on the card numbers entered
    ''' </summary>
    Private Sub txtSingle_CardNo_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSingle_CardNo.Leave
        Dim CardNo As Integer
        Try
            CardNo = 0

            ' An empty box is left empty rather than being padded into a zero card number.
            If txtSingle_CardNo.Text = "" Then Exit Sub

            ' Parsed into an Integer so that leading zeros are dropped before re-padding, so "7"
            ' becomes "000007" in six-digit mode.
            CardNo = CInt(txtSingle_CardNo.Text)

            If CardDigit = "1" Then
                txtSingle_CardNo.Text = String.Format("{0:0000000000}", CardNo)
            Else
                txtSingle_CardNo.Text = String.Format("{0:000000}", CardNo)
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "frmAdvCards - txtSingle_CardNo_Leave : " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' - Checking the existing of temporary cards before proceed to create it.
    ''' </summary>
    Private Sub CheckCardNo(ByRef CardNo As String)
        Dim ExeSQL As String
        Dim DBList As New ArrayList
        Dim DBConn As New clsDatabase
        Dim DataList As String()

        ' The card number passes through SqlText, so a quote in the text cannot end the literal
        ' early.
        ExeSQL = "SELECT CardNo FROM Cards WHERE CardNo = '" & SqlText(CardNo) & "'"

        With DBConn
            .DBServer = DBPath
            Try
                ' A failed query shows a message, logs the SQL and returns without inserting; the
                ' Finally block still closes the connection.
                If Not .ExecuteSQLQuery(ExeSQL, DBList) Then
                    MsgBox("Unable to load card number from database", MsgBoxStyle.Exclamation, FrmTitle)
                    LOG.WriteErrLog(ErrorLog, "frmAdvCards - Checkcardno : Failed to retrieve info from Cards table <" & ExeSQL & ">")
                    Exit Sub
                End If

                ' The query filters on the exact number, so any row means the card exists. Rows
                ' arrive as pipe-separated strings, and field 0 is the CardNo column.
                If DBList.Count > 0 Then
                    DataList = Split(DBList(0), "|")
                    ' Because CardNo is ByRef, the stored value is written back into the caller's
                    ' argument.
                    CardNo = DataList(0)

                    ' The message is shown only when the stored number is the same as the box
                    ' text.
                    If txtSingle_CardNo.Text = CardNo Then
                        MsgBox("The card number " & CardNo & " is already exist.", MsgBoxStyle.Exclamation, FrmTitle)
                    End If

                    Exit Sub
                Else
                    ' Reached only when no row was found, which makes the existence check a
                    ' precondition of the insert.
                    Call CreateSingleTemporaryCards(txtSingle_CardNo.Text)
                End If
            Catch ex As Exception
                LOG.WriteErrLog(ErrorLog, "frmAdvCards - CheckCardNo : " + ex.Message)
            Finally
                ' Runs after every path above, including the early Exit Sub returns.
                .Close()
            End Try
        End With
    End Sub

    ''' <summary>
    ''' function to create single temporary card.
    ''' </summary>
    ''' <param name="sTmpCardNo">insert temp Card No. into the database</param>
    Private Sub CreateSingleTemporaryCards(ByVal sTmpCardNo As String)
        Dim ExeSQL As String
        Dim CrdStartDT As Date
        Dim dbconn As New clsDatabase

        With dbconn
            .DBServer = DBPath
            Try
                ExeSQL = ""
                ' Built from year, month and day only, so the time part is midnight; both the
                ' start and expiry columns get today's date.
                CrdStartDT = New Date(Now.Year, Now.Month, Now.Day)

                ' A positional insert with no column list, so the value order must follow the
                ' Cards table columns. This order matches CheckBatchCardNo: card number, staff
                ' ("000000"), PIN ("0000"), start date, expiry date, door access ("NOACC"), lift
                ' access (empty), card type ("TMP"), one empty field, then five "0" flags.
                ExeSQL = "INSERT INTO Cards VALUES ('" _
                                & SqlText(sTmpCardNo) & "', '" _
                                & "000000" & "', '" _
                                & "0000" & "', '" _
                                & CrdStartDT.ToString("yyyyMMdd") & "', '" _
                                & CrdStartDT.ToString("yyyyMMdd") & "', '" _
                                & "NOACC" & "', ''" _
                                & ", '" & "TMP" & "', ''" _
                                & ", '0', '0', '0','0', '0')"

                ' On failure the card number is named in the message and the full SQL goes to the
                ' error log.
                If Not .ExecuteSQLCommand(ExeSQL) Then
                    MsgBox("Unable to create temporary card " & sTmpCardNo, MsgBoxStyle.Exclamation, FrmTitle)
                    LOG.WriteErrLog(ErrorLog, "frmAdvCards - CreateSingleTemporaryCards : Failed to insert info to Cards table <" & ExeSQL & ">")
                    Exit Sub
                Else
                    ' Updates the progress label so the temp tab shows the same "n of total" text
                    ' that range creation uses.
                    txtCardsPro.Text = "Creating Temporary Card 1 of 1"
                    MsgBox("Card created successfully!", MsgBoxStyle.Information, FrmTitle)
                End If
            Catch ex As Exception
                LOG.WriteErrLog(ErrorLog, "frmAdvCards - CreateSingleTemporaryCards : " + ex.Message)
            Finally
                .Close()
            End Try
        End With
    End Sub

    ''' <summary>
    ''' function to create temporary cards for range.
    ''' </summary>
    ''' <param name="StartCardNo">
    ''' starting index cards to be created
    ''' </param>
    ''' <param name="EndCardNo">
    ''' ending index cards to be created
    ''' </param>
    Private Sub CreateTemporaryCards(ByVal StartCardNo As String, ByVal EndCardNo As String)
        Dim TotalCard As Integer
        Dim CurrentCardNo As String
        Dim i As Integer

        Try
            ' An inclusive count of the range: from 000100 to 000104 gives 104 - 100 + 1 = 5
            ' cards.
            TotalCard = CInt(CLng(EndCardNo) - CLng(StartCardNo) + 1)
            CurrentCardNo = StartCardNo

            txtCardsPro.Text = "Creating Temporary Card 0 of " & TotalCard

            ' Lets the label repaint before the loop starts, since the loop runs on the UI thread.
            Application.DoEvents()

            ' The bar's maximum is the card count, so Value = i shows card i of the total.
            ProgressBarTemp.Maximum = TotalCard
            ProgressBarTemp.Value = 0

            For i = 1 To TotalCard
                ' Re-counts the Cards table before every card, so the loop stops at the first card
                ' that would exceed MaxCards, even partway through the range.
                If Not (IsCardsMaxed()) Then

                    'display progress bar
                    txtCardsPro.Text = "Creating Temporary Card " & i & " of " & TotalCard
                    ProgressBarTemp.Value = i
                    Application.DoEvents()

                    ' May overwrite CurrentCardNo ByRef when the card exists; the next number is
                    ' rebuilt from StartCardNo below, so that overwrite does not change the
                    ' sequence.
                    Call CheckCurrentCardNo(CurrentCardNo, EndCardNo)

                    If CardDigit = "1" Then
                        ' The next number is StartCardNo + i, padded: with start 0000000100 and i
                        ' = 1 the next card is 0000000101. On the last pass this yields one past
                        ' the end, which is never used.
                        CurrentCardNo = String.Format("{0:0000000000}", CLng(StartCardNo) + i)
                    Else
                        CurrentCardNo = String.Format("{0:000000}", CLng(StartCardNo) + i)
                    End If
                Else
                    ' Fills the bar so it shows the run as finished; cards inserted before the
                    ' limit was reached stay in the table.
                    ProgressBarTemp.Value = TotalCard
                    Exit For
                End If
            Next


        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "frmAdvCards - CreateTemporaryCards : " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' - checking existing database.
    ''' - if card number is already exist, get the user to re-enter different card number.
    ''' </summary>
    ''' <param name="CurrentCardNo">card no to be checked</param>
    ''' <param name="EndCardNo">end index card</param>
    Private Sub CheckCurrentCardNo(ByRef CurrentCardNo As String, ByVal EndCardNo As String)
        Dim ExeSQL As String
        Dim DBList As New ArrayList
        Dim DBConn As New clsDatabase
        Dim DataList As String()
        Dim CrdStartDT As Date


        ' The number arrives already padded by the caller, so it matches stored numbers of the
        ' same width.
        ExeSQL = "SELECT CardNo FROM Cards WHERE CardNo = '" & CurrentCardNo & "'"
        ' Now includes the time, but only yyyyMMdd is written, so start and expiry are both
        ' today's date.
        CrdStartDT = Now

        With DBConn
            .DBServer = DBPath
            Try
                If Not .ExecuteSQLQuery(ExeSQL, DBList) Then
                    MsgBox("Unable to load card number from database", MsgBoxStyle.Exclamation, FrmTitle)
                    LOG.WriteErrLog(ErrorLog, "frmAdvCards - CheckCurrentCardNo : Failed to retrieve info from Cards table <" & ExeSQL & ">")
                    Exit Sub
                End If

                ' An existing number shows a message and is skipped; the calling loop then moves
                ' on to the next number in the range.
                If DBList.Count > 0 Then
                    DataList = Split(DBList(0), "|")
                    CurrentCardNo = DataList(0)

                    MsgBox("The card number " & CurrentCardNo & " is already exist. ")

                    Exit Sub
                Else
                    ' Same column order as the single-card insert, except the door-access field
                    ' here is empty where the single-card insert writes "NOACC".
                    ExeSQL = "INSERT INTO Cards VALUES ('" _
                                    & CurrentCardNo & "', '" _
                                    & "000000" & "', '" _
                                    & "0000" & "', '" _
                                    & CrdStartDT.ToString("yyyyMMdd") & "', '" _
                                    & CrdStartDT.ToString("yyyyMMdd") & "', '" _
                                    & "" & "', ''" _
                                    & ", '" & "TMP" & "', ''" _
                                    & ", '0', '0', '0', '0', '0')"

                    ' An insert failure is reported and logged, but the range loop keeps going
                    ' with the next number.
                    If Not .ExecuteSQLCommand(ExeSQL) Then
                        MsgBox("Unable to create temporary card (" & CurrentCardNo & ") to database", MsgBoxStyle.Exclamation, FrmTitle)
                        LOG.WriteErrLog(ErrorLog, "frmAdvCards - CheckCurrentCardNo : Failed to insert info to Cards table <" & ExeSQL & ">")
                    End If

                    ' The completion message depends on reaching the end number, so it does not
                    ' appear when the last card already existed, because that path exits earlier.
                    If CurrentCardNo = EndCardNo Then
                        MsgBox("Cards created successfully!", MsgBoxStyle.Information, "")
                        ' Ticking the single button unticks the range button and raises
                        ' CheckedChanged, which clears the range boxes.
                        rbtnSingleTempCard.Checked = True
                    End If

                End If

            Catch ex As Exception
                LOG.WriteErrLog(ErrorLog, "frmAdvCards - CheckCurrentCardNo : " + ex.Message)
            Finally
                .Close()
            End Try
        End With
    End Sub


#End Region

#Region "Batch Cards"
    ''' <summary>
    ''' function to checking whether the user selection is changed from creating of batch card to deleting batch card and vice versa
    ''' </summary>
    Private Sub RbCreateBatch_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbCreateBatch.CheckedChanged, RbDeleteBatch.CheckedChanged
        Try
            ' Late-bound name lookup as in the temp-card handler; both batch radio buttons raise
            ' this event.
            Dim rdName As Object = sender.name

            If rdName = "RbCreateBatch" Then
                BtnPerform.Text = "Create Batch Card"
                ' The panel holding the card attributes is only needed for creation; deletion uses
                ' only the from and to numbers, which sit outside it.
                PnlBatch.Enabled = True
            ElseIf rdName = "RbDeleteBatch" Then
                BtnPerform.Text = "Delete Batch Card"
                PnlBatch.Enabled = False
            End If

            ' Clears the batch from and to boxes and the progress display after each mode switch.
            Call SetDefaultControl("Card")

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "frmAdvCards - RbCreateBatch_CheckedChanged : " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' - to select door accessibility
    ''' </summary>
    Private Sub btnAdvBatchCard_AccSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdvBatchCard_AccSel.Click
        ' Opens the shared selection dialog modally with this form as owner; the mode string is
        ' what separates door, lift and staff selection across the buttons that open it.
        Dim fNewCard As New frmSelect_CardInfo

        fNewCard.DBPath = DBPath
        fNewCard.mode = "S_AdvDoorAcc"
        fNewCard.ShowDialog(Me)
        ' Dispose is called once ShowDialog returns, because a form shown modally is not disposed
        ' when it closes.
        fNewCard.Dispose()


    End Sub

    ''' <summary>
    ''' - to select lift accessibility
    ''' </summary>
    Private Sub btnAdvBatchCard_FlrSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdvBatchCard_FlrSel.Click
        Dim fNewCard As New frmSelect_CardInfo

        fNewCard.DBPath = DBPath
        ' Same dialog as the door button, told by its mode string to offer lift access instead.
        fNewCard.mode = "S_AdvLiftAcc"
        fNewCard.ShowDialog(Me)
        fNewCard.Dispose()


    End Sub

    ''' <summary>
    ''' function to perform function for approriate button clicked accordingly
    ''' </summary>
    Private Sub BtnPerform_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPerform.Click
        Dim CrdStartDT As Date

        Try
            'validation on card before proceed
            If Trim(txtBatch_FrmCard.Text) = "" Then
                MsgBox("Please enter the From Card No.", , FrmTitle)
                txtBatch_FrmCard.Focus()
                Exit Sub
            ElseIf Trim(txtBatch_ToCard.Text) = "" Then
                MsgBox("Please enter the To Card No.", , FrmTitle)
                txtBatch_ToCard.Focus()
                Exit Sub
            ElseIf txtBatch_FrmCard.Text > txtBatch_ToCard.Text Then
                MsgBox("The 'To Card No.' must be greater than 'From Card No.'")
                txtBatch_ToCard.Focus()
                Exit Sub
            ElseIf chkStaffNo.Checked And Trim(txtStaffNo.Text) = "" Then
                MsgBox("Please select a staff. Please untick the Staff checkbox if no Staff is neccessary", , FrmTitle)
                Exit Sub
            End If

            If RbCreateBatch.Checked Then       'create batch card
                ' Today at midnight, so an expiry date of today passes and any earlier day fails.
                CrdStartDT = New Date(Now.Year, Now.Month, Now.Day)
                If ComboExpiry.Value < CrdStartDT Then
                    MsgBox("Card expiry date must be greater than the card start date.", MsgBoxStyle.Exclamation, FrmTitle)
                    ComboExpiry.Focus()
                    Exit Sub
                End If
                If Trim(txtBatchPIN.Text) = "" Then
                    MsgBox("Please enter the PIN.", , FrmTitle)
                    txtBatchPIN.Focus()
                    Exit Sub
                ElseIf Trim(cboCardType.Text) = "" Then
                    MsgBox("Please select a card type", , FrmTitle)
                    cboCardType.Focus()
                    Exit Sub
                ElseIf cboCardType.Items.IndexOf(cboCardType.Text.Trim) < 0 Then
                    MsgBox("Card type does not exist", , FrmTitle)
                    cboCardType.Focus()
                    Exit Sub
                ElseIf Trim(txtDoor_Acc.Text) = "" Then
                    ' Missing door access is only a warning; answering Yes creates cards with no
                    ' door access.
                    If MsgBox("There are no door accessibility selected. Continue to process without no door accessibility?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, FrmTitle) = MsgBoxResult.No Then
                        Exit Sub
                    End If
                End If

                ' The lift prompt applies only when a lift-related module is present, because the
                ' lift controls are shown only in that case.
                If arrModule.IndexOf("Lift") >= 0 Or arrModule.IndexOf("Demo") >= 0 Or arrModule.IndexOf("LiftLimit") >= 0 Then
                    If Trim(txtLift_Acc.Text) = "" Then
                        If MsgBox("There are no lift accessibility selected. Continue to process without no lift accessibility?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, FrmTitle) = MsgBoxResult.No Then
                            Exit Sub
                        End If
                    End If
                End If

                ' Checked once before the batch starts and again for each card inside
                ' CreateBatchCards.
                If Not (IsCardsMaxed()) Then
                    Call CreateBatchCards(txtBatch_FrmCard.Text, txtBatch_ToCard.Text)
                    ' Written after CreateBatchCards returns, whether or not every card in the
                    ' range was inserted.
                    AuditTrail("Batch card from <" & txtBatch_FrmCard.Text & "> to <" & txtBatch_ToCard.Text & "> has been created", "Batch Cards", "Create Batch Card")

                End If

            ElseIf RbDeleteBatch.Checked Then   'delete batch card
                ' Deletion removes cards rather than adding them, so it skips the card-limit
                ' check.
                Call DeleteBatch(txtBatch_FrmCard.Text, txtBatch_ToCard.Text)
                AuditTrail("Batch card from <" & txtBatch_FrmCard.Text & "> to <" & txtBatch_ToCard.Text & "> has been deleted", "Batch Cards", "Delete Batch Card")

            End If
            ' Resets the batch inputs after either create or delete.
            Call SetDefaultControl("Card")

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "frmAdvCards - BtnPerform : " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' - function to creating batch of cards
    ''' - add 0 before entering any temporary card with less than 6 digit.
    ''' - temp card format should be either 6 or 10 digits, depends on the card numbers entered
    ''' </summary>
    ''' <param name="StartCardNo">starting index cards to be created</param>
    ''' <param name="EndCardNo">ending index cards to be created</param>
    Private Sub CreateBatchCards(ByVal StartCardNo As String, ByVal EndCardNo As String)
        Dim TotalCard As Integer
        Dim CurrentCardNo As String
        Dim i As Integer

        Try
            ' Inclusive count as in the temp range: from 000001 to 000010 gives 10 cards.
            TotalCard = CInt(CLng(EndCardNo) - CLng(StartCardNo) + 1)
            CurrentCardNo = StartCardNo

            txtAdvBatchCard_PrgTxt.Text = "Creating Card 0 of " & TotalCard

            Application.DoEvents()

            PrgBarBatch.Maximum = TotalCard
            PrgBarBatch.Value = 0

            For i = 1 To TotalCard
                If Not (IsCardsMaxed()) Then

                    'display progress bar
                    txtAdvBatchCard_PrgTxt.Text = "Creating " & cboCardType.SelectedItem.ToString & " Card " & i & " of " & TotalCard
                    PrgBarBatch.Value = i
                    Application.DoEvents()

                    ' Inserts the card with the batch attributes, or skips it when the number
                    ' exists; CurrentCardNo may be replaced ByRef with the stored value.
                    Call CheckBatchCardNo(CurrentCardNo, EndCardNo)

                    ' Checked after each card, so the message appears once processing reaches the
                    ' end number, whatever happened to that card.
                    If CurrentCardNo = EndCardNo Then
                        MsgBox("Create card process completed!", MsgBoxStyle.Information, FrmTitle)
                    End If

                    If CardDigit = "1" Then
                        ' Rebuilt from the start number, not from CurrentCardNo, so overwrites by
                        ' CheckBatchCardNo cannot shift the sequence: start 0000000005 with i = 2
                        ' gives 0000000007.
                        CurrentCardNo = String.Format("{0:0000000000}", CLng(StartCardNo) + i)
                    Else
                        CurrentCardNo = String.Format("{0:000000}", CLng(StartCardNo) + i)
                    End If
                Else
                    ' Fills the bar and ends the loop when the card limit is hit; cards already
                    ' created are kept.
                    PrgBarBatch.Value = TotalCard
                    Exit For
                End If
            Next


        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "frmAdvCards - CreateBatchCards : " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' - function to insert user selection label along with card number to CP_Card table.
    ''' </summary>
    Private Sub SaveCPCard(ByVal CardNo As String)
        Dim ExeSQL As String
        Dim CrdStartDT As Date = Now
        Dim dbconn As New clsDatabase

        With dbconn
            .DBServer = DBPath
            Try
                ' A T-SQL IF ... BEGIN ... END block that inserts only when no CP_Card row exists
                ' for this card, so a repeated batch does not add duplicate car park rows. The
                ' values are the card number, today's date, the chosen expiry date, blank fields,
                ' then trailing "0" and empty flags.
                ExeSQL = "IF (SELECT COUNT(*) FROM CP_Card WHERE CardNo = '" & CardNo & _
                                "') = 0 BEGIN INSERT INTO CP_Card VALUES ('" _
                                & CardNo & "', '" _
                                & CrdStartDT.ToString("yyyyMMdd") & "', '" _
                                & ComboExpiry.Value.ToString("yyyyMMdd") & "', '" _
                                & "', '" _
                                & "', '" _
                                & "', '" _
                                & "', '" _
                                & "0', '','0', '0') END"

                ' A failure shows a message and is logged; the main Cards row inserted by the
                ' caller stays in place.
                If Not .ExecuteSQLCommand(ExeSQL) Then
                    MsgBox("Unable to save car park card", , FrmTitle)
                    LOG.WriteErrLog(ErrorLog, "frmAdvCards - SaveCPCard : Failed to insert info to Cards table <" & ExeSQL & ">")
                End If
            Catch ex As Exception
                LOG.WriteErrLog(ErrorLog, "frmCards - SaveCPCard(): " + ex.Message)
            Finally
                .Close()
            End Try
        End With
    End Sub

    ''' <summary>
    ''' - checking and insertion of batch cards.
    ''' </summary>
    ''' <param name="CurrentCardNo">card number to be created</param>
    ''' <param name="EndCardNo">end index card</param>
    Private Sub CheckBatchCardNo(ByRef CurrentCardNo As String, ByVal EndCardNo As String)
        Dim ExeSQL As String
        Dim DBList As New ArrayList
        Dim DBConn As New clsDatabase
        Dim DataList As String()
        Dim CrdStartDT As Date

        Dim Door_Acc, Lift_Acc, Staff_Id As String

        With DBConn
            .DBServer = DBPath
            Try
                ExeSQL = "SELECT CardNo FROM Cards WHERE CardNo = '" & CurrentCardNo & "'"
                ' Only yyyyMMdd of this value is used below, so the time part does not matter.
                CrdStartDT = Now

                If Not .ExecuteSQLQuery(ExeSQL, DBList) Then
                    MsgBox("Unable to load card number from database", MsgBoxStyle.Exclamation, FrmTitle)
                    LOG.WriteErrLog(ErrorLog, "frmAdvCards - SaveCPCard : Failed to retrieve info from Cards table <" & ExeSQL & ">")
                    Exit Sub
                Else
                    ' A row for this number means the card exists; the message names it and
                    ' nothing is written.
                    If DBList.Count > 0 Then
                        DataList = Split(DBList(0), "|")
                        CurrentCardNo = DataList(0)

                        MsgBox("The card number " & CurrentCardNo & " is already exist.")
                        Exit Sub
                    Else

                        ' Nothing is the default here; when a value is left as Nothing, the &
                        ' operator adds no text, so the column receives an empty value.
                        Door_Acc = Nothing
                        Lift_Acc = Nothing
                        ' "_" marks a card with no staff, unlike the "000000" placeholder used for
                        ' temporary cards.
                        Staff_Id = "_"

                        ' The literal text "None" in an access box is treated the same as no
                        ' selection.
                        If txtDoor_Acc.Text <> "None" Then Door_Acc = Trim(txtDoor_Acc.Text)
                        If txtLift_Acc.Text <> "None" Then Lift_Acc = Trim(txtLift_Acc.Text)

                        ' A staff number is stored only when the checkbox is ticked and the box
                        ' holds text; otherwise the "_" marker stays.
                        If (chkStaffNo.Checked = True) And (Not Trim(txtStaffNo.Text) = "") Then Staff_Id = Trim(txtStaffNo.Text)

                        ' Same positional layout as the temporary-card insert, but filled from the
                        ' batch inputs: staff, PIN, today, the chosen expiry, door access, lift
                        ' access, then the type code.
                        ExeSQL = "INSERT INTO Cards VALUES ('" _
                                        & CurrentCardNo & "', '" _
                                        & SqlText(Staff_Id) & "', '" _
                                        & SqlText(txtBatchPIN.Text) & "', '" _
                                        & CrdStartDT.ToString("yyyyMMdd") & "', '" _
                                        & ComboExpiry.Value.ToString("yyyyMMdd") & "', '" _
                                        & SqlText(Door_Acc) & "', '" _
                                        & SqlText(Lift_Acc) & "', '" _
                                        & CardType(cboCardType.Items.IndexOf(cboCardType.Text.Trim)) & "', '', " _
                                        & "'0', '0', '0', '0', '0')"

                        If Not .ExecuteSQLCommand(ExeSQL) Then
                            MsgBox("Unable to create temporary card (" & CurrentCardNo & ") to database", MsgBoxStyle.Exclamation, FrmTitle)
                            LOG.WriteErrLog(ErrorLog, "frmAdvCards - SaveCPCard : Failed to insert info to Cards table <" & CurrentCardNo & ">")
                            ' When the Cards insert fails, the car park row is not attempted
                            ' either.
                            Exit Sub
                        Else

                            'need to insert user selection car park label and card no into CP_Card table
                            If arrModule.IndexOf("CarPark") >= 0 Or arrModule.IndexOf("Demo") >= 0 Or arrModule.IndexOf("CarParkLimit") >= 0 Then
                                If chkCPAccess.Checked = True Then
                                    Call SaveCPCard(CurrentCardNo)
                                End If
                            End If
                        End If

                    End If
                End If
            Catch ex As Exception
                LOG.WriteErrLog(ErrorLog, "frmAdvCards - CheckBatchCardNo : " + ex.Message)
            Finally
                .Close()
            End Try
        End With
    End Sub

    ''' <summary>
    ''' to add 0 before entering any temporary card with less than 6 digit.
    ''' </summary>
    Private Sub txtBatch_ToCard_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBatch_ToCard.Leave
        Try
            If CardDigit = "1" Then
                If txtBatch_ToCard.Text <> "" Then
                    ' Reapplies the same length limit that Load set for this width.
                    txtBatch_ToCard.MaxLength = 10
                    ' Pads to ten digits like the temp-card boxes, keeping the text comparison in
                    ' BtnPerform aligned with numeric order.
                    txtBatch_ToCard.Text = String.Format("{0:0000000000}", CInt(txtBatch_ToCard.Text))
                End If
            Else
                If txtBatch_ToCard.Text <> "" Then
                    txtBatch_ToCard.MaxLength = 6
                    txtBatch_ToCard.Text = String.Format("{0:000000}", CInt(txtBatch_ToCard.Text))
                End If
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "frmAdvCards - txtTo_CardNo_Leave : " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' to add 0 before entering any temporary card with less than 6 digit.
    ''' </summary>
    Private Sub txtBatch_FrmCard_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBatch_FrmCard.Leave
        Try
            If CardDigit = "1" Then
                If txtBatch_FrmCard.Text <> "" Then
                    ' Pads the batch start number to ten digits, so it has the same width as the
                    ' end box.
                    txtBatch_FrmCard.Text = String.Format("{0:0000000000}", CInt(txtBatch_FrmCard.Text))
                End If
            Else

                If txtBatch_FrmCard.Text <> "" Then
                    ' Six-digit padding: "5" becomes "000005".
                    txtBatch_FrmCard.Text = String.Format("{0:000000}", CInt(txtBatch_FrmCard.Text))
                End If
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "frmAdvCards - txtFrm_CardNo_Leave : " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' function to delete batch of temporary cards
    ''' - To add 0 before entering any temporary card with less than 6 digit.
    ''' - temp card format should be either 6 or 10 digits, depends on the card numbers entered
    ''' </summary>
    ''' <param name="StartCardNo">starting index of card to be deleted</param>
    ''' <param name="EndCardNo">ending index of card to be deleted</param>
    Private Sub DeleteBatch(ByVal StartCardNo As String, ByVal EndCardNo As String)
        Dim TotalCard As Integer
        Dim CurrentCardNo As String
        Dim ExeSQL As String
        Dim ExeSQLUpdateTmpCard As String
        Dim i As Integer
        Dim dbconn As New clsDatabase

        ' One connection is reused for every statement in the range and closed once in the Finally
        ' block.
        With dbconn
            .DBServer = DBPath
            Try
                ' Inclusive count of the numbers to delete, as in the creation loops.
                TotalCard = CInt(CLng(EndCardNo) - CLng(StartCardNo) + 1)
                CurrentCardNo = StartCardNo


                txtAdvBatchCard_PrgTxt.Text = "Deleting Batch Card 0 of " & TotalCard

                Application.DoEvents()

                PrgBarBatch.Maximum = TotalCard
                PrgBarBatch.Value = 0

                For i = 1 To TotalCard
                    ' The row for the card itself is removed first.
                    ExeSQL = "DELETE FROM Cards WHERE CardNo = '" & CurrentCardNo & "'"
                    ' Blanks TmpCardNo on any other card that points at this number, so no card
                    ' keeps a link to a deleted number.
                    ExeSQLUpdateTmpCard = "UPDATE Cards SET TmpCardNo = '' WHERE TmpCardNo = '" & CurrentCardNo & "'"

                    ' Failures of either statement are reported and logged, but the loop continues
                    ' with the next number.
                    If Not .ExecuteSQLCommand(ExeSQL) Then
                        MsgBox("Unable to delete batch card (" & CurrentCardNo & ") to database", MsgBoxStyle.Exclamation, FrmTitle)
                        LOG.WriteErrLog(ErrorLog, "frmAdvCards - SaveCPCard : Failed to insert info to Cards table <" & ExeSQL & ">")
                    End If

                    If Not .ExecuteSQLCommand(ExeSQLUpdateTmpCard) Then
                        MsgBox("Unable to remove the (" & CurrentCardNo & ") from database", MsgBoxStyle.Exclamation, FrmTitle)
                        LOG.WriteErrLog(ErrorLog, "frmAdvCards - SaveCPCard : Failed to insert info to Cards table <" & ExeSQLUpdateTmpCard & ">")
                    End If

                    ' The next number is again StartCardNo + i at the configured width, so each
                    ' number in the range is visited once.
                    If CardDigit = "1" Then
                        CurrentCardNo = String.Format("{0:0000000000}", CLng(StartCardNo) + i)
                    Else
                        CurrentCardNo = String.Format("{0:000000}", CLng(StartCardNo) + i)
                    End If

                    ' Progress is updated after the statements for card i have run.
                    txtAdvBatchCard_PrgTxt.Text = "Deleting batch Card " & i & " of " & TotalCard
                    PrgBarBatch.Value = i
                    Application.DoEvents()

                Next
                ' Shown after the loop ends, even if some statements inside it failed.
                MsgBox("Delete card process completed!", MsgBoxStyle.Information, FrmTitle)

            Catch ex As Exception
                LOG.WriteErrLog(ErrorLog, "frmAdvCards - DeleteBatch : " + ex.Message)
            Finally
                .Close()
            End Try

        End With
    End Sub
#End Region

    ''' <summary>
    ''' close the form
    ''' </summary>
    Private Sub BtnTempClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTempClose.Click, btnBatchClose.Click
        ' Close followed by Dispose frees the form's controls immediately; both the temp and batch
        ' close buttons use this handler.
        Me.Close()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' set some controls value to pre-define value
    ''' </summary>
    Private Sub tabAdvCard_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabAdvCard.SelectedIndexChanged
        Try
            If tabAdvCard.SelectedIndex = 1 Then

            End If

            ' Every tab change resets both tabs: radio buttons, card type list, PIN, expiry date
            ' and staff checkbox.
            Call SetFormDefault()

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "fSysSetup - tabSystemSetup_SelectedIndexChanged : " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' function to load door accessibility from database
    ''' </summary>
    Private Sub LoadDoorAcc()
        Dim ExeSQL As String
        Dim DBList As New ArrayList
        Dim DBConn As New clsDatabase
        Dim DataList As String()

        ' Returns every access tag, but only the first row is used below.
        ExeSQL = "SELECT AccTag FROM Accessibility"

        With DBConn
            .DBServer = DBPath
            Try
                If Not .ExecuteSQLQuery(ExeSQL, DBList) Then
                    MsgBox("Unable to load accessibility from database!")
                    LOG.WriteErrLog(ErrorLog, "frmAdvCards - LoadDoorAcc : Failed to retrieve info from Accessibility table <" & ExeSQL & ">")
                    Exit Sub
                End If

                ' With no rows the door-access box keeps its current text.
                If DBList.Count > 0 Then
                    DataList = Split(DBList(0), "|")
                    ' The first row's tag is trimmed and placed in the box; no ORDER BY is given,
                    ' so the database decides which row comes first.
                    txtDoor_Acc.Text = DataList(0).Trim

                End If
            Catch ex As Exception
                LOG.WriteErrLog(ErrorLog, "frmAdvCards - LoadDoorAcc : " + ex.Message)
            Finally
                .Close()
            End Try
        End With
    End Sub

    ''' <summary>
    ''' function to load lift accessibility from database
    ''' </summary>
    Private Sub LoadLiftAcc()
        Dim ExeSQL As String
        Dim DBList As New ArrayList
        Dim DBConn As New clsDatabase
        Dim DataList As String()

        ' Same single-value load as LoadDoorAcc, applied to lift access.
        ExeSQL = "SELECT LiftAccTag FROM LiftAccessibility"

        With DBConn
            .DBServer = DBPath
            Try
                If Not .ExecuteSQLQuery(ExeSQL, DBList) Then
                    MsgBox("Unable to load accessibility from database!", , FrmTitle)
                    LOG.WriteErrLog(ErrorLog, "frmAdvCards - LoadLiftAcc : Failed to retrieve info from LiftAccessibility table <" & ExeSQL & ">")
                    Exit Sub
                End If

                If DBList.Count > 0 Then
                    DataList = Split(DBList(0), "|")
                    ' Only the first returned lift tag is used, trimmed.
                    txtLift_Acc.Text = DataList(0).Trim

                End If
            Catch ex As Exception
                LOG.WriteErrLog(ErrorLog, "frmAdvCards - LoadLiftAcc : " + ex.Message)
            Finally
                .Close()
            End Try
        End With
    End Sub

    ''' <summary>
    ''' function to load card type from database
    ''' </summary>
    Private Sub LoadCardType()
        Dim ExeSQL As String
        Dim DBList As New ArrayList
        Dim DBConn As New clsDatabase
        Dim DataList As String()
        Dim i As Integer

        ' Column 0 is the code stored on cards and column 1 is the description shown in the combo.
        ExeSQL = "SELECT CardType, Description FROM CardType"

        With DBConn
            .DBServer = DBPath
            Try
                If Not .ExecuteSQLQuery(ExeSQL, DBList) Then
                    MsgBox("Unable to load accessibility from database!", , FrmTitle)
                    LOG.WriteErrLog(ErrorLog, "frmAdvCards - LoadCardType : Failed to retrieve info from CardType table <" & ExeSQL & ">")
                    Exit Sub
                End If

                ' With no rows, the combo and CardType keep whatever they held before.
                If DBList.Count > 0 Then
                    cboCardType.Items.Clear()
                    ' ReDim takes an upper bound, so the array has one slot more than the row
                    ' count; slots 0 to Count - 1 line up with the combo items.
                    ReDim CardType(DBList.Count)
                    For i = 0 To DBList.Count - 1
                        DataList = Split(DBList(i), "|")
                        ' The code and the description for the same row are stored at the same
                        ' index, which keeps the two lists parallel.
                        CardType(i) = DataList(0).Trim
                        cboCardType.Items.Add(DataList(1).Trim)
                    Next
                    ' Preselects "User Card"; if no item has that text, IndexOf returns -1 and the
                    ' combo is left with no selection.
                    cboCardType.SelectedIndex = cboCardType.Items.IndexOf("User Card")
                End If
            Catch ex As Exception
                LOG.WriteErrLog(ErrorLog, "frmAdvCards - LoadCardType : " + ex.Message)
            Finally
                .Close()
            End Try
        End With
    End Sub

    ''' <summary>
    ''' function to set the form to default value
    ''' </summary>
    Private Sub SetFormDefault()
        Try
            ' Setting these raises CheckedChanged when the value changes, and those handlers clear
            ' the card-number boxes.
            rbtnSingleTempCard.Checked = True
            RbCreateBatch.Checked = True

            ' Reloads the card types from the database on every reset.
            Call LoadCardType()

            ' Lift controls are only switched on here; nothing in this form hides them again.
            If arrModule.IndexOf("Lift") >= 0 Or arrModule.IndexOf("Demo") >= 0 Or arrModule.IndexOf("LiftLimit") >= 0 Then
                txtLift_Acc.Visible = True
                lblFloorAcc.Visible = True
                btnAdvBatchCard_FlrSel.Visible = True
            End If

            If arrModule.IndexOf("CarPark") >= 0 Or arrModule.IndexOf("Demo") >= 0 Or arrModule.IndexOf("CarParkLimit") >= 0 Then
                chkCPAccess.Visible = True

                ' With the limited car park module, car park access is ticked and door access is
                ' preset, so batch cards get that access without using the selector.
                If arrModule.IndexOf("CarParkLimit") >= 0 Then
                    chkCPAccess.Checked = True
                    txtDoor_Acc.Text = "CPA ACC"
                End If
            Else
                chkCPAccess.Visible = False
            End If

            ' Default PIN for batch cards; BtnPerform rejects a blank PIN, so a value is always
            ' present.
            txtBatchPIN.Text = "0000"
            ' Ten years ahead.
            ComboExpiry.Value = Now.AddYears(10)
            ' Unticking raises chkStaffNo_CheckedChanged when the state changes, which clears the
            ' staff number and disables its button.
            chkStaffNo.Checked = False

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "frmAdvCards - SetFormDefault : " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' function to check the number of cards created by user and to check whether
    ''' the cards has reached the maximum number of cards allowed. If it has reach
    ''' maximum, users cannot create anymore cards anymore
    ''' </summary>
    Private Function IsCardsMaxed() As Boolean
        Dim ExeSQL As String
        Dim DBList As New ArrayList
        Dim DBConn As New clsDatabase
        Dim CardCount As Integer

        ' Counts every row in Cards, temporary and batch alike, against the single MaxCards limit.
        ExeSQL = "SELECT Count(*) FROM Cards"

        With DBConn
            .DBServer = DBPath
            Try
                If Not .ExecuteSQLQuery(ExeSQL, DBList) Then
                    MsgBox("Unable to check whether cards has reached the maximum numbers allowed", , FrmTitle)
                    LOG.WriteErrLog(ErrorLog, "frmAdvCards - IsCardsMaxed : Failed to retrieve info from Cards table <" & ExeSQL & ">")
                    ' A failed query counts as "maxed", so no cards are created while the count is
                    ' unknown.
                    Return True
                Else

                    If DBList.Count > 0 Then
                        ' Val reads the leading number of field 0; if no row came back, CardCount
                        ' stays 0.
                        CardCount = CInt(Val(Split(DBList(0), "|")(0)))
                    End If

                    ' At or above the limit blocks creation: with MaxCards = 500 and 500 rows this
                    ' returns True and shows the message.
                    If CardCount >= MaxCards Then
                        MsgBox("You have reached the maximum number of cards that can be created", , FrmTitle)
                        Return True
                    Else
                        Return False

                    End If
                End If
            Catch ex As Exception
                LOG.WriteErrLog(ErrorLog, "frmAdvCards - IsCardsMaxed : " + ex.Message)
                ' An exception also returns True, blocking creation rather than allowing it.
                Return True
            Finally
                .Close()
            End Try
        End With

    End Function

    ''' <summary>
    ''' function to insert data into database to keep a track of all transactions
    ''' </summary>
    Private Sub AuditTrail(ByVal Data As String, ByVal Form As String, ByVal Action As String)
        Dim ExeSQL As String
        Dim Computer As String = My.Computer.Name
        Dim dbconn As New clsDatabase

        ' Date and time are stored as separate yyyyMMdd and HHmmss strings. User and Data pass
        ' through SqlText, while Computer comes from the machine name and Form and Action are
        ' fixed strings from the callers.
        ExeSQL = "INSERT INTO AuditTrail VALUES ('" _
                    & Date.Now.ToString("yyyyMMdd") & "', '" _
                    & Date.Now.ToString("HHmmss") & "', '" _
                    & SqlText(User) & "', '" _
                    & SqlText(Data) & "','" _
                    & Computer & "','" _
                    & Form & "','" _
                    & Action & "')"

        With dbconn
            .DBServer = DBPath
            Try
                ' An audit failure is shown and logged but does not undo the card changes already
                ' made.
                If Not .ExecuteSQLCommand(ExeSQL) Then
                    MsgBox("Unable to insert data into Audit Trail", MsgBoxStyle.Critical, FrmTitle)
                    LOG.WriteErrLog(ErrorLog, "frmMain - AuditTrail : Failed to insert info to AuditTrail table <" & ExeSQL & ">")
                End If
            Catch ex As Exception
                LOG.WriteErrLog(ErrorLog, "frmMain - AuditTrail : " & ex.Message)
            Finally
                .Close()
            End Try
        End With

    End Sub

    ''' <summary>
    ''' doubles single quotes so a value can be placed inside a SQL string literal
    ''' </summary>
    Private Function SqlText(ByVal Value As String) As String
        ' Each single quote becomes two, so "a'b" becomes "a''b" and stays inside one SQL literal.
        Return Replace(Value, "'", "''")
    End Function

    ''' <summary>
    ''' to check whether the input in textbox is string or number.
    ''' </summary>
    Private Sub txtBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFrm_CardNo.KeyPress, txtTo_CardNo.KeyPress, txtSingle_CardNo.KeyPress, txtBatch_FrmCard.KeyPress, txtBatch_ToCard.KeyPress

        ' IsNumeric on one character accepts digit keys; control keys such as Backspace are left
        ' unchanged, and any other key is swallowed.
        If IsNumeric(e.KeyChar) = True Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) = False Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' function to set default control's value
    ''' </summary>
    Private Sub SetDefaultControl(ByVal Mode As String)
        ' "Card" resets the batch tab and "TMP" resets the temporary tab; any other value changes
        ' nothing.
        Select Case Mode
            Case "Card"
                ' Assigning Nothing to Text leaves the box empty.
                txtBatch_FrmCard.Text = Nothing
                txtBatch_ToCard.Text = Nothing
                PrgBarBatch.Value = 0
                txtAdvBatchCard_PrgTxt.Text = "Processing Card 0 of 0"

            Case "TMP"
                ProgressBarTemp.Value = 0
                txtSingle_CardNo.Text = Nothing
                txtFrm_CardNo.Text = Nothing
                txtTo_CardNo.Text = Nothing
                txtCardsPro.Text = "Processing Temporary Card 0 of 0"

        End Select
    End Sub

    ''' <summary>
    ''' Opens the shared selection dialog in staff mode, modally with this form as owner, and
    ''' disposes it once it closes.
    ''' </summary>
    Private Sub btnAdvBatchCard_StaffSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdvBatchCard_StaffSel.Click
        Dim form As New frmSelect_CardInfo

        form.DBPath = DBPath
        form.mode = "S_AdvStaff"
        form.ShowDialog(Me)
        form.Dispose()

    End Sub

    Private Sub chkStaffNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkStaffNo.CheckedChanged
        ' The staff selector is usable only while the checkbox is ticked.
        If chkStaffNo.Checked Then
            btnAdvBatchCard_StaffSel.Enabled = True

        Else
            ' Clearing the staff number on untick means BtnPerform and CheckBatchCardNo see no
            ' staff and store the "_" marker.
            txtStaffNo.Clear()
            btnAdvBatchCard_StaffSel.Enabled = False

        End If
    End Sub
End Class
