' Handles the card toolbar and card detail panel of the cards form: it adds, edits, cancels, saves
' and deletes cards, and opens helper dialogs for staff, door access, user-defined fields and
' titles, advanced cards and temporary cards. Each lookup sets a clsDB.clsDatabase's DBServer to
' DBPath, reads rows into an ArrayList as strings whose columns are joined by "|", and closes the
' object in Finally. The edit button stores the current door access, lift access and carpark flag
' before calling SetControl_Card("E"c), and the save handler compares against those values to
' decide whether to resend the card to controllers. fCurrentCardMode ("N" for new, "E" for edit)
' chooses the save and cancel branches. The newMode and editMode flags carry over from saving to
' highlighting the row after the grid is refreshed.
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports ITGSW01CliConfig
Imports clsLogs
Imports cIMXcess

Partial Public Class frmCards
    Inherits System.Windows.Forms.Form

#Region "Retrieve Department Tag from Database"
    ''' <summary>
    ''' Returns the DeptTag of the Personnel row whose StaffNo matches, doubling any single quote so
    ''' the value stays inside the SQL literal. A failed query shows a warning but still falls
    ''' through to the row check, and an empty result or a caught exception returns "".
    ''' </summary>
    Private Function RetrieveDeptTag(ByVal StaffNo As String) As String
        Dim DeptTag As String = ""
        Dim sSQL As Object
        Dim LoadResult As New ArrayList
        Dim LoadData As New clsDB.clsDatabase

        sSQL = "SELECT DeptTag FROM Personnel WHERE StaffNo = '" & Replace(StaffNo, "'", "''") & "'"

        LoadData.DBServer = DBPath
        Try
            If Not LoadData.ExecuteSQLQuery(sSQL, LoadResult) Then
                MsgBox("Unable to retrieve department tag", MsgBoxStyle.Exclamation, FrmTitle)
            End If
            ' Only the first row's first "|"-separated field is used, so a one-column row "ABC"
            ' splits to {"ABC"} and "ABC" is returned.
            If LoadResult.Count > 0 Then
                Dim arrData() As String = Split(LoadResult.Item(0), "|")
                DeptTag = arrData(0)
            Else
                Exit Try
            End If 'Count
        Catch ex As System.Exception
            LOG.WriteErrLog(0, "frmCards - RetrieveDeptTag : " & ex.Message)
        Finally
            LoadData.Close()
        End Try
        Return DeptTag
    End Function
#End Region

#Region "Retrieve Position Tag from Database"
    ''' <summary>
    ''' Same lookup as RetrieveDeptTag but for the PostTag column; it returns "" when no row matches
    ''' or an exception is logged.
    ''' </summary>
    Private Function RetrievePostTag(ByVal StaffNo As String) As String
        Dim PostTag As String = ""
        Dim sSQL As Object
        Dim LoadResult As New ArrayList
        Dim LoadData As New clsDB.clsDatabase

        sSQL = "SELECT PostTag FROM Personnel WHERE StaffNo = '" & Replace(StaffNo, "'", "''") & "'"

        LoadData.DBServer = DBPath
        Try
            If Not LoadData.ExecuteSQLQuery(sSQL, LoadResult) Then
                MsgBox("Unable to retrieve position tag", MsgBoxStyle.Exclamation, FrmTitle)
            End If
            If LoadResult.Count > 0 Then
                Dim arrData() As String = Split(LoadResult.Item(0), "|")
                PostTag = arrData(0)
            Else
                Exit Try
            End If 'Count
        Catch ex As System.Exception
            LOG.WriteErrLog(0, "frmCards - RetrievePostTag : " & ex.Message)
        Finally
            LoadData.Close()
        End Try
        Return PostTag
    End Function
#End Region

#Region "Check tblUserDefinedTitle existing info"
    ''' <summary>
    ''' Enables the user-defined fields button when UserDefinedTitle has at least one row, whatever
    ''' the titles contain. On a failed query it warns, logs the SQL and leaves the button as it
    ''' was; Exit Sub inside Try still runs Finally, so LoadData is closed.
    ''' </summary>
    Private Sub CheckUsrDefined()
        Dim sSQL As String
        Dim LoadResult As New ArrayList
        Dim LoadData As New clsDB.clsDatabase

        sSQL = "SELECT UserDefinedTitle1, UserDefinedTitle2, UserDefinedTitle3, UserDefinedTitle4 FROM UserDefinedTitle"

        LoadData.DBServer = DBPath
        Try
            If Not LoadData.ExecuteSQLQuery(sSQL, LoadResult) Then
                MsgBox("Unable to retrieve user defined titles information from database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmCards - CheckUsrDefined : Failed to retrieve info from UserDefinedTitle table <" & sSQL & ">")
                Exit Sub
            End If
            If LoadResult.Count > 0 Then
                tsbtnCard_UsrDefFields.Enabled = True
            Else
                tsbtnCard_UsrDefFields.Enabled = False
            End If
        Catch ex As System.Exception
            LOG.WriteErrLog(0, "frmCards - CheckUsrDefined : " & ex.Message)
        Finally
            LoadData.Close()
        End Try
    End Sub
#End Region

#Region "Check for Misc TextField - MiscInputProtection"
    ''' <summary>
    ''' Discards a typed "|" in these personnel boxes. Query rows come back with their columns
    ''' joined by "|" and are split on that character, so a stored pipe would shift every later
    ''' field.
    ''' </summary>
    Private Sub MiscInputProtection(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPersonnel_StfICNo.KeyPress, txtPersonnel_StfEmail.KeyPress, _
        txtPersonnel_StfMobile.KeyPress, txtPersonnel_StfCon1.KeyPress
        If e.KeyChar = "|" Then
            e.Handled = True
        End If
    End Sub
#End Region

#Region "Delete Card"
    ''' <summary>
    ''' Runs DeleteCardInfo only when frmDelProcess returns OK and reports StartDelPart "Cards". The
    ''' dialog is disposed explicitly because a form shown with ShowDialog is not disposed when it
    ''' closes.
    ''' </summary>
    Private Sub tsbtnCard_Del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnCard_Del.Click
        Dim delData As New frmDelProcess

        delData.GetProcessPart = "Cards"
        If delData.ShowDialog = Windows.Forms.DialogResult.OK Then
            If delData.StartDelPart = "Cards" Then
                DeleteCardInfo()
            End If
        End If
        delData.Dispose()
    End Sub
#End Region

#Region "Add Card"
    ''' <summary>
    ''' Caps card creation at 10 when arrModule contains "Demo", and at MaxCards otherwise. The test
    ''' is RowCount &lt;= limit, so a grid with 10 rows still enters new mode and a grid with 11 is
    ''' refused.
    ''' </summary>
    Private Sub tsbtnCard_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnCard_Add.Click
        If arrModule.IndexOf("Demo") >= 0 Then
            If dgvCards_CardInfo.RowCount <= 10 Then 'Demo Version = 10
                SetControl_Card("N"c)
            Else
                MsgBox("You have reached the maximum(10) number of cards that can be created", MsgBoxStyle.OkOnly, FrmTitle)
                Exit Sub
            End If
        Else
            If dgvCards_CardInfo.RowCount <= MaxCards Then
                SetControl_Card("N"c)
            Else
                MsgBox("You have reached the maximum(500000) number of cards that can be created", MsgBoxStyle.OkOnly, FrmTitle)
                Exit Sub
            End If
        End If
    End Sub
#End Region

#Region "Edit Card"
    ''' <summary>
    ''' Stores the lift access, door access and carpark flag before edit mode so the save handler
    ''' can tell whether any of them changed. An empty grid stops here with a message.
    ''' </summary>
    Private Sub tsbtnCard_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnCard_Edit.Click
        Try
            If dgvCards_CardInfo.RowCount = 0 Then
                MsgBox("There are no card(s) available for editting!", MsgBoxStyle.Exclamation, "MAIS - Cards")
                Exit Sub
            End If
            prevFloorSelect = txtCards_LiftAcc.Text
            PrevCardAcc = txtCards_DoorAcc.Text
            CPCardPrevFlag = chkCards_CPAccess.Checked
            SetControl_Card("E"c)
        Catch ex As System.Exception
            LOG.WriteErrLog(0, "frmCards - tsbtnCard_Edit_Click : " & ex.Message)
        End Try
    End Sub
#End Region

#Region "Shift to Personnel Tab"
    ''' <summary>
    ''' Switches tcCards to its second tab (index 1).
    ''' </summary>
    Private Sub tsbtnCard_Personnel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnCard_Personnel.Click
        tcCards.SelectedIndex = 1
    End Sub
#End Region

#Region "Define User Defined Field value"
    ''' <summary>
    ''' Opens the user-defined field editor for the card number in the text box and disposes it
    ''' after the modal dialog closes.
    ''' </summary>
    Private Sub tsbtnCard_UsrDefFields_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnCard_UsrDefFields.Click
        Dim frmNewUsrDefFld As New frmUserDefField

        frmNewUsrDefFld.DBPath = DBPath
        frmNewUsrDefFld.CrtCard = txtCards_CardNo.Text
        frmNewUsrDefFld.ShowDialog(Me)
        frmNewUsrDefFld.Dispose()
    End Sub
#End Region


#Region "Define User Defined Titles value"
    ''' <summary>
    ''' Refreshes the user-defined field button only when the titles dialog returns OK; cancelling
    ''' leaves the button state untouched.
    ''' </summary>
    Private Sub tsbtnCard_UsrDefTitles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnCard_UsrDefTitles.Click
        Dim usrDefTitle As New frmUserDefTitles

        usrDefTitle.DBPath = DBPath
        If usrDefTitle.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            RefreshUsrDefControl()
        End If
        usrDefTitle.Dispose()
    End Sub
#End Region

#Region "Refresh User defined control for quick access usrDef Field"
    ''' <summary>
    ''' Unlike CheckUsrDefined, this enables the fields button only when the first column of the
    ''' first row (SELECT * order) is non-empty. An empty first column leaves the button's state as
    ''' it was, and an empty table disables it.
    ''' </summary>
    Private Sub RefreshUsrDefControl()
        Dim sSQL As String
        Dim LoadResult As New ArrayList
        Dim RetUsrDefInfo As New clsDB.clsDatabase

        sSQL = "SELECT * FROM UserDefinedTitle"

        RetUsrDefInfo.DBServer = DBPath
        Try
            If Not RetUsrDefInfo.ExecuteSQLQuery(sSQL, LoadResult) Then
                MsgBox("Unable to retrieve user defined information from the database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmCards - RefreshUsrDefControl : Failed to retrieve info from UserDefinedTitle table <" & sSQL & ">")
                Exit Sub
            End If
            If LoadResult.Count > 0 Then
                Dim arrData() As String = Split(LoadResult.Item(0), "|")
                If Not arrData(0) = "" Then
                    tsbtnCard_UsrDefFields.Enabled = True
                End If
            Else
                tsbtnCard_UsrDefFields.Enabled = False
            End If
        Catch ex As System.Exception
            LOG.WriteErrLog(0, "frmCards - RefreshUsrDefControl : " & ex.Message)
        Finally
            RetUsrDefInfo.Close()
        End Try
    End Sub
#End Region

#Region "Card Toolbar Close Button"
    ''' <summary>
    ''' Closes the form and then disposes it, so no other code should touch the form after this
    ''' handler.
    ''' </summary>
    Private Sub tsbtnCard_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnCard_Close.Click
        Me.Close()
        Me.Dispose()
    End Sub
#End Region

#Region "Cancel Card Setup"
    ''' <summary>
    ''' Cancelling a new card that has the IMX box ticked, while arrModule contains "IMXcess", first
    ''' asks whether to unregister the card. Declining exits and keeps the form in new mode.
    ''' </summary>
    Private Sub tsbtnCard_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnCard_Cancel.Click
        Dim ConfirmCancel As Boolean
        If arrModule.IndexOf("IMXcess") >= 0 And chkCards_IMX.Checked = True And _
            fCurrentCardMode = "N" Then
            If MsgBox("The current IMXcess card will be unregistered, Continue to process", MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.YesNo, FrmTitle) = MsgBoxResult.Yes Then
                ' VB's And does not short-circuit, so all three removals run even if an earlier
                ' one returns False. ConfirmCancel is True only when every call succeeds, but the
                ' form returns to display mode either way.
                ConfirmCancel = RemoveCardSerial(Trim(txtCards_CardNo.Text)) And
                                RemoveFlrSelTag(Trim(txtCards_CardNo.Text)) And
                                SetIMXmgmtToZero(Trim(txtCards_CardNo.Text))
                If ConfirmCancel = True Then
                    MsgBox("Unregistered IMXcess card successfully.", MsgBoxStyle.OkOnly, FrmTitle)
                Else
                    MsgBox("Failed to unregistered IMXcess card.", MsgBoxStyle.Critical, FrmTitle)
                End If
                SetControl_Card("D"c)
                RefreshCardGrid()
            Else
                Exit Sub
            End If
        Else
            ' In every other case a plain Yes/No confirmation decides. Yes returns to display mode
            ' "D" and reloads the grid, and No keeps the current edit.
            ConfirmCancel = MsgBox("Are sure you want to cancel?", MsgBoxStyle.YesNo, FrmTitle) = MsgBoxResult.Yes
            If ConfirmCancel = True Then
                SetControl_Card("D"c)
                RefreshCardGrid()
            Else
                Exit Sub
            End If
        End If
    End Sub
#End Region

#Region "Add User Defined Info to the Particular Card"
    ''' <summary>
    ''' A staff number must be chosen first because it is copied into the dialog's user box. The
    ''' inner Finally disposes the dialog even if ShowDialog throws, and the outer Catch logs the
    ''' error.
    ''' </summary>
    Private Sub btnCards_AddUsrDefInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCards_AddUsrDefInfo.Click
        Try
            If txtCards_StfNo.Text = "" Then
                MsgBox("Please select the staff information first before adding user defined information", MsgBoxStyle.Exclamation, FrmTitle)
                txtCards_StfNo.Focus()
                Exit Sub
            End If
            Dim NewUsrDef As New frmUserDefField
            Try
                NewUsrDef.txtUsrDefFld_Usr.Text = txtCards_StfNo.Text
                NewUsrDef.ShowDialog(Me)
            Finally
                NewUsrDef.Dispose()
            End Try
        Catch ex As System.Exception
            LOG.WriteErrLog(0, "frmCards - btnCards_AddUsrDefInfo_Click(): " & ex.Message)
        End Try
    End Sub
#End Region

#Region "Add Advance Card"
    ''' <summary>
    ''' Passes the path, card digit mode, card limit, module list and user to the advanced card
    ''' dialog. Finally then reloads the grid, total count and uploaded count, so cards added in the
    ''' dialog appear on the main screen even if the dialog fails.
    ''' </summary>
    Private Sub tsbtnCard_AdvCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnCard_AdvCard.Click
        Try
            Dim addCard As New frmAdvCards
            Try
                addCard.DBPath = DBPath
                addCard.CardDigit = CardDigit
                addCard.MaxCards = MaxCards
                addCard.arrModule = arrModule
                addCard.User = User
                addCard.ShowDialog(Me)
            Finally
                addCard.Dispose()

                'Refresh the value back in case of direct selection in main screen after adding new advanced card --- 20140812
                PopulateCardGrid(Nothing)
                TotalCards(Nothing)
                CountUploadedCard(Nothing)
            End Try
        Catch ex As System.Exception
            LOG.WriteErrLog(0, "frmCards - tsbtnCard_AdvCard_Click : " & ex.Message)
        End Try
    End Sub
#End Region

#Region "Add Temporary Card"
    ''' <summary>
    ''' Gives the temporary card dialog the settings and lookup objects it needs. SendCmdDelegate is
    ''' bound to SendTempCmd so the dialog sends controller commands through this form, and the grid
    ''' is reloaded after the dialog closes.
    ''' </summary>
    Private Sub tsbtnCard_TempCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnCard_TempCard.Click
        Try
            Dim addTempCard As New frmTempCard.frmTempCard
            addTempCard.DBPath = DBPath
            addTempCard.CardDigit = CardDigit
            addTempCard.QueuePrioMed = QueuePrioMed
            addTempCard.QueryCtrlType_MFR = QueryCtrlType_MFR
            addTempCard.QueryCtrlType_MF = QueryCtrlType_MF
            addTempCard.SendCmd = New frmTempCard.frmTempCard.SendCmdDelegate(AddressOf SendTempCmd)
            addTempCard.CPersonnel = CPersonnel
            addTempCard.CStaff = CStaff
            addTempCard.CPosition = CPosition
            addTempCard.CDepartment = CDepartment
            addTempCard.ShowDialog()
            addTempCard.Dispose()
            RefreshCardGrid()
        Catch ex As System.Exception
            LOG.WriteErrLog(0, "frmCards - tsbtnCard_TempCard_Click : " & ex.Message)
        End Try
    End Sub
#End Region

#Region "Save Card Setup"
    ''' <summary>
    ''' Checks run in order: card number, number format, staff, door access, PIN, lift access,
    ''' duplicate number and IMX door access. The card is then written, its IMX and carpark tables
    ''' are updated, the controllers are sent the card, and the form returns to display mode.
    ''' </summary>
    Private Sub tsbtnCard_SaveClick(ByVal sender As Object, ByVal e As EventArgs) Handles tsbtnCard_Save.Click
        Dim CardData As New clsDB.clsDatabase
        Dim ScardData As String
        Dim CardInfo As ArrayList
        Dim CardArrData(), PrevCPCardArrData() As String
        'General Local Variables
        Dim j As Integer
        Dim CPCardInfo() As String

        CardData.DBServer = DBPath
        Try
            If Trim(txtCards_CardNo.Text) = "" Then
                MsgBox("Please enter the Card Number")
                txtCards_CardNo.Focus()
                Exit Sub
            End If
            '24-bit card Number - 20151102
            If CardDigit = "1" Then
                If Not Trim(txtCards_CardNo.Text) = "" Then
                    txtCards_CardNo.Text = String.Format("{0:0000000000}", CLng(txtCards_CardNo.Text))
                    If CDbl(txtCards_CardNo.Text) > 16777215 Then ' 16777215 = maximum 24-bit value
                        MsgBox("Please enter 24-bit card number.")
                        Exit Sub
                    End If
                End If
            Else
                ' Other digit modes pad to six digits, for example "42" becomes "000042". A value
                ' above six digits keeps all its digits, since the format pads but never
                ' truncates.
                If Not Trim(txtCards_CardNo.Text) = "" Then
                    txtCards_CardNo.Text = String.Format("{0:000000}", CInt(txtCards_CardNo.Text))
                End If
            End If
            'Make sure user always assign card to a staff except for temporary card  - 20140610
            If Not Trim(cboCards_CardType.Text) = "Temporary Card" Then
                ' Every card type except "Temporary Card" needs a staff number and a door
                ' accessibility. When one is missing, the matching selector button is clicked
                ' through code and the field is checked again, so the save stops only if the user
                ' still leaves it blank.
                If txtCards_StfNo.Text = "" Then
                    MsgBox("Please assign a staff for the card")
                    btnCards_StfNoSel.PerformClick()
                    If txtCards_StfNo.Text = "" Then
                        Exit Sub
                    End If
                End If
                'Make sure operator must SELECT value from accessibility
                If Trim(txtCards_DoorAcc.Text) = "" Then
                    MsgBox("Please assign a door accessibility for this user", MsgBoxStyle.Exclamation, FrmTitle)
                    btnCards_AccSel.PerformClick()
                    If Trim(txtCards_DoorAcc.Text) = "" Then
                        Exit Sub
                    End If
                End If
            End If
            ' Rejects a PIN shorter than four characters or made only of spaces; a longer PIN
            ' passes this check.
            If txtCards_PIN.Text.Length < 4 Or Trim(txtCards_PIN.Text) = "" Then
                MsgBox("Pin number must be 4-digit long")
                txtCards_PIN.Clear()
                txtCards_PIN.Focus()
                Exit Sub
            End If
            ' When a lift module is licensed and no lift access is chosen, the user must confirm
            ' before saving, because the card would then open no lifts.
            If (arrModule.IndexOf("Lift") >= 0 Or arrModule.IndexOf("Demo") >= 0 Or arrModule.IndexOf("LiftLimit") >= 0) And Trim(txtCards_LiftAcc.Text) = "" Then
                If MsgBox("There is no lift accessibility selected for this user. Saving without lift accessibility will deny this user from being able to access lift(s). Continue to save?", _
                                MsgBoxStyle.YesNo, FrmTitle) = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
            ' newMode makes the saved row highlighted after refresh. IsCardNoUsed stops a new card
            ' from reusing an existing number, and the box is cleared for another entry.
            If fCurrentCardMode = "N" Then
                newMode = True
                If IsCardNoUsed(txtCards_CardNo.Text) Then
                    MsgBox("The specified Card Number already exists. Please specify another Card Number.")
                    txtCards_CardNo.Clear()
                    txtCards_CardNo.Focus()
                    Exit Sub
                End If
            End If

            '----------- Added into check the Device No in IMXCess Controller Type -------------
            If arrModule.IndexOf("IMXcess") >= 0 And chkCards_IMX.Checked = True Then
                ' For an IMX card, a door accessibility without MF controllers aborts the save and
                ' reopens the door access selector in "S_DoorAcc" mode, so the user must press
                ' Save again after choosing.
                If Not RetrieveDoorAccessibility(Trim(txtCards_DoorAcc.Text)) Then
                    MsgBox("There are no any MF controllers inside the current door accessibility. Please re-select the door accessibility.", MsgBoxStyle.Exclamation, FrmTitle)
                    Dim frmSelectCard As New frmSelect_CardInfo
                    frmSelectCard.mode = "S_DoorAcc"
                    frmSelectCard.DBPath = DBPath
                    frmSelectCard.arrModule = arrModule
                    frmSelectCard.ShowDialog(Me)
                    frmSelectCard.Dispose()
                    Exit Sub
                End If
            End If

            ' The card record is written before the IMX floor tag and carpark tables that are
            ' keyed by the same card number.
            SaveCardInformation()

            'Save Card flooract value to table if IMXcess checked
            If chkCards_IMX.Checked = True Then
                InsertIMXFlrSelTag(Trim(txtCards_CardNo.Text), (Trim(txtCards_FlrSelTag.Text)))
            End If

            If arrModule.IndexOf("CarPark") >= 0 Or arrModule.IndexOf("Demo") >= 0 Or arrModule.IndexOf("CarParkLimit") >= 0 Then
                'Carpark Loop controller value to save the information from time to time
                If chkCards_CPAccess.Checked = True Then
                    ' With carpark access ticked, the carpark record is deleted with mode "D" and
                    ' then saved again, so an edit replaces the old row. With it unticked, only
                    ' DeleteCPCard("S"c) runs.
                    DeleteCPCard("D"c)
                    SaveCPCard()

                Else
                    DeleteCPCard("S"c)
                End If
            End If

            If fCurrentCardMode = "N" Then
                ' A new card is always sent to its door accessibility's controllers; edits are
                ' sent only under the conditions below.
                SendNewCards(txtCards_CardNo.Text, txtCards_DoorAcc.Text)
            ElseIf fCurrentCardMode = "E" Then
                'Only send edit command when the card send bit = 0
                editMode = True
                ' For edits, the card is resent only when Cards.Blocked is "0" and the door or
                ' lift access differs from the values stored by the edit button. An unchanged edit
                ' sends nothing.
                ScardData = "SELECT Blocked FROM Cards WHERE CardNo = '" & txtCards_CardNo.Text.Trim() & "'"
                CardInfo = New ArrayList
                If Not CardData.ExecuteSQLQuery(ScardData, CardInfo) Then
                    MsgBox("Unable to check send bit for current card.")
                Else
                    CardArrData = Split(CardInfo(0), "|")
                    If Trim(CardArrData(0)) = "0" Then
                        If PrevCardAcc <> txtCards_DoorAcc.Text Or prevFloorSelect <> txtCards_LiftAcc.Text Then
                            SendEditCards(txtCards_CardNo.Text, txtCards_DoorAcc.Text)
                        End If
                    End If
                End If

                'Send Command to carPark Controller when send bit = 0
                ScardData = "SELECT Blocked FROM CP_Card WHERE CardNo = '" & Trim(txtCards_CardNo.Text) & "'"
                ' The same list is reused, so it is cleared and only the carpark query's rows are
                ' read.
                CardInfo.Clear()
                If CardData.ExecuteSQLQuery(ScardData, CardInfo) Then
                    If CardInfo.Count > 0 Then
                        PrevCPCardArrData = Split(CardInfo(0), "|")
                        If Trim(PrevCPCardArrData(0)) = "0" Then
                            'Carpark Accessibility here 
                            If CPCardPrevFlag = False And chkCards_CPAccess.Checked = True Then
                                'No as original "allow access to car-park" then Yes
                                ScardData = "SELECT Reader.UnitNo, Accessibility.DoorTag, Accessibility.SetNo , Reader.ControllerType FROM Accessibility CROSS JOIN Reader " & QueryCtrlType_MFR & " AND Accessibility.DoorTag = Reader.ReaderTag AND Accessibility.AccTag = '" & Replace(Trim(txtCards_DoorAcc.Text), "'", "''") & "'"
                                ' Only a change from no carpark access to carpark access sends
                                ' anything here. The readers in the card's door accessibility,
                                ' filtered by QueryCtrlType_MFR, are loaded, and the card goes to
                                ' each one whose controller type column is "03", "06" or "09".
                                Dim LoadResult As New ArrayList

                                If CardData.ExecuteSQLQuery(ScardData, LoadResult) Then
                                    If LoadResult.Count > 0 Then
                                        For j = 0 To LoadResult.Count - 1
                                            ' Each row splits as
                                            ' unitno|doortag|setno|controllertype, so index 0 is
                                            ' the unit, 1 the door tag and 3 the controller type.
                                            CPCardInfo = Split(LoadResult(j), "|") 'Return Order unitno|doortag|setno|controllertype
                                            If CPCardInfo(3) = "03" Or CPCardInfo(3) = "06" Or CPCardInfo(3) = "09" Then
                                                SendCardToControllerCP(Trim(txtCards_CardNo.Text), CPCardInfo(0), CPCardInfo(1), Trim(txtCards_DoorAcc.Text))
                                            End If
                                        Next
                                    End If
                                End If
                            End If
                        End If
                    End If '='Count
                End If 'CardData

            End If 'fCurrentCardMode = "E"
            ' After returning to display mode and reloading the grid, the row at currentRowIndex
            ' is selected and its details reloaded according to the flag set earlier in this
            ' handler.
            SetControl_Card("D"c)
            RefreshCardGrid()
            If editMode = True Then
                highlightEditedRow()
            End If
            If newMode = True Then
                highlightNewRow()
            End If
        Catch ex As System.Exception
            LOG.WriteErrLog(0, "frmCards - tsbtnCard_SaveClick : " & ex.Message)
        Finally
            CardData.Close()
        End Try
    End Sub
#End Region

#Region "Highlighted Edited Row"
    ''' <summary>
    ''' Selects the grid row at currentRowIndex, loads that card's details from its first column,
    ''' and clears editMode. currentRowIndex must point to a row that still exists after the
    ''' refresh.
    ''' </summary>
    Public Sub highlightEditedRow()
        dgvCards_CardInfo.CurrentCell = dgvCards_CardInfo.Rows.Item(currentRowIndex).Cells(0)
        LoadCardsInfo(dgvCards_CardInfo.Rows(currentRowIndex).Cells(0).Value)
        editMode = False
    End Sub
#End Region

#Region "Highlighted New Row"
    ''' <summary>
    ''' Same as highlightEditedRow but clears newMode, so the next save starts without a pending
    ''' highlight.
    ''' </summary>
    Public Sub highlightNewRow()
        dgvCards_CardInfo.CurrentCell = dgvCards_CardInfo.Rows.Item(currentRowIndex).Cells(0)
        LoadCardsInfo(dgvCards_CardInfo.Rows(currentRowIndex).Cells(0).Value)
        newMode = False
    End Sub
#End Region

#Region "Check Controller Type - to check the design of controllers"
    ''' <summary>
    ''' Sets ConType to the controller type of the readers in accessibility Acc whose SetNo is '01'.
    ''' With several rows the last one wins, and with no rows ConType keeps its previous value.
    ''' </summary>
    Private Sub CheckConType(ByVal Acc As String)
        Dim sSQL As String
        Dim LoadResult As New ArrayList
        Dim LoadData As New clsDB.clsDatabase

        sSQL = "SELECT Reader.UnitNo, Accessibility.DoorTag, Accessibility.SetNo , Reader.ControllerType FROM Accessibility CROSS JOIN Reader " & QueryCtrlType_MFR & " AND Accessibility.DoorTag = Reader.ReaderTag AND Accessibility.AccTag = '" & Replace(Acc, "'", "''") & "' AND Accessibility.SetNo = '01' "

        LoadData.DBServer = DBPath
        Try
            If Not LoadData.ExecuteSQLQuery(sSQL, LoadResult) Then
                MsgBox("Unable to load readers from database.")
                LOG.WriteErrLog(0, "frmCards - SendNewCards : Failed to retrieve info from Accessibility table <" & sSQL & ">")
                Exit Sub
            End If
            If LoadResult.Count > 0 Then
                For i As Integer = 0 To LoadResult.Count - 1
                    Dim arrData() As String = Split(LoadResult(i), "|")
                    ConType = arrData(3) 'ConType will return value '03','06','07','09','AE','82'
                Next
            End If 'Count
        Catch ex As System.Exception
        Finally
            LoadData.Close()
        End Try
    End Sub

#End Region

#Region "DataGridView Selection with TextBox control"
    ''' <summary>
    ''' Focuses the grid when the card number box matches column 5 of the current row.
    ''' </summary>
    Private Sub DgvSelection()
        If txtCards_CardNo.Text = dgvCards_CardInfo.CurrentRow.Cells(5).Value Then
            dgvCards_CardInfo.Select()
        Else
            MsgBox("sdfa")
        End If
    End Sub
#End Region
    
#Region "Select Staff"
    ''' <summary>
    ''' In edit mode, changing a card that already has a named owner needs confirmation. The staff
    ''' selector then opens in "S_Staff" mode with the personnel, staff, position and department
    ''' lookup objects, and it is disposed once it closes.
    ''' </summary>
    Private Sub btnCards_StfNoSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCards_StfNoSel.Click
        Try
            If fCurrentCardMode = "E" Then
                If Not Trim(txtCards_Name.Text) = "" Then
                    If MsgBox("This card is currently belongs to " & txtCards_Name.Text & ". Are you sure you want to change to another staff?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        Exit Sub
                    End If
                End If
            End If
            Dim SelStaff As New frmSelect_CardInfo
            SelStaff.mode = "S_Staff"
            SelStaff.DBPath = DBPath
            SelStaff.CPersonnel = CPersonnel
            SelStaff.CPosition = CPosition
            SelStaff.CStaff = CStaff
            SelStaff.CDepartment = CDepartment
            SelStaff.ShowDialog(Me)
            SelStaff.Dispose()
        Catch ex As System.Exception
            LOG.WriteErrLog(0, "frmCards - btnCards_StfNoSel_Click : " & ex.Message)
        End Try
    End Sub
#End Region

End Class
