' Runs the card-maintenance screen of the form. It opens modal selection dialogs and the card
' report, and switches the editing controls between adding (N), editing (E) and default (D)
' states; those states depend on the entries in arrModule and the permission codes held in Card.
' Card types are loaded from the CardType table into the type combo and into the parallel
' CardTypeList, and then the grid is filled from Cards joined to Personnel. PopulateCardType must
' run before PopulateCardGrid, because the grid turns each stored type code into its description
' by matching positions in those two lists. The grid fill also rebuilds the shared aCardNo, aStfNo
' and aName arrays and sets currentRowIndex.
Option Explicit On

Imports System.IO.Ports
Imports System.Text
Imports clsDB
Imports cIMX.ClsCard
Imports cIMX.ClsVar
Imports cLogs.ClsErrLog

Partial Public Class frmCards
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens frmSelect_CardInfo as a modal dialog in "S_Temp" mode, passing the module list.
    ''' Dispose runs only after the dialog closes. Any exception is written to the error log and is
    ''' not shown to the user.
    ''' </summary>
    Private Sub btnCards_SelTmpCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim frmSelect_CardInfo As New frmSelect_CardInfo
            frmSelect_CardInfo.mode = "S_Temp"
            frmSelect_CardInfo.arrModule = arrModule
            frmSelect_CardInfo.ShowDialog(Me)
            frmSelect_CardInfo.Dispose()

        Catch ex As Exception
            LOG.WriteErrLog(ErrLevel.Errs, "frmCards - btnCards_SelTmpCard_Click : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the same selection dialog in "S_DoorAcc" mode, giving it both the module list and
    ''' DBPath so it can read the database. After ShowDialog returns, the dialog is disposed.
    ''' </summary>
    Private Sub btnCards_AccSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCards_AccSel.Click
        Try
            Dim frmSelect_CardInfo As New frmSelect_CardInfo
            frmSelect_CardInfo.mode = "S_DoorAcc"
            frmSelect_CardInfo.arrModule = arrModule
            frmSelect_CardInfo.DBPath = DBPath
            frmSelect_CardInfo.ShowDialog(Me)
            frmSelect_CardInfo.Dispose()
        Catch ex As Exception
            LOG.WriteErrLog(ErrLevel.Errs, "frmCards - btnCards_AccSel_Click : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Works like the door-access selector, but uses "S_LiftAcc" mode. The lift-access button is
    ''' only visible when SetControl_Card's default branch finds a lift-capable module.
    ''' </summary>
    Private Sub btnCards_SelFlr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCards_SelFlr.Click
        Try
            Dim frmSelect_CardInfo As New frmSelect_CardInfo
            frmSelect_CardInfo.mode = "S_LiftAcc"
            frmSelect_CardInfo.arrModule = arrModule
            frmSelect_CardInfo.DBPath = DBPath

            frmSelect_CardInfo.ShowDialog(Me)
            frmSelect_CardInfo.Dispose()
        Catch ex As Exception
            LOG.WriteErrLog(ErrLevel.Errs, "frmCards - btnCards_SelFlr_Click : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the report viewer on the card report. It passes the database path, the module list and
    ''' the CPersonnel, CPosition, CStaff and CDepartment label values, and disposes the viewer once
    ''' its modal session ends.
    ''' </summary>
    Private Sub tsbtnCard_Report_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnCard_Report.Click
        Dim frm As New frmReport.frmReportViewer
        frm.DBPath = DBPath
        frm.WhichReport = frmReport.eReports.fCardReport
        frm.arrModule = arrModule
        frm.CPersonnel = CPersonnel
        frm.CPosition = CPosition
        frm.CStaff = CStaff
        frm.CDepartment = CDepartment
        frm.ShowDialog(Me)
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' The selected card's anti-passback state is reset only when the Skip APB choice is "None" or
    ''' "Car Park Device". For any other choice the click does nothing.
    ''' </summary>
    Private Sub btnCards_ResetSkipAPB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCards_ResetSkipAPB.Click
        If cbbCard_SkipAPB.SelectedItem = "None" Or cbbCard_SkipAPB.SelectedItem = "Car Park Device" Then
            ResetAPB(txtCards_CardNo.Text)
        End If
    End Sub


    ''' <summary>
    ''' Puts the card panel into one of three states: N for a new card, E for editing the selected
    ''' card, D for browsing. Any other Char only changes fCurrentCardMode. Exceptions are logged
    ''' and can leave the controls only partly switched.
    ''' </summary>
    Private Sub SetControl_Card(ByVal mode As Char)
        Try
            fCurrentCardMode = mode

            Select Case mode
                Case "N"c  'Adding mode
                    ' A new card can only be started when the Accessibility table has at least one
                    ' row. Otherwise the user is warned and every control keeps its current state.
                    If CheckDoorAccess() = False Then
                        MsgBox("There are no Door Accessibility defined! Please define Door Accessibility before creating card.", MsgBoxStyle.Exclamation, "MAIS - Card")
                        Exit Sub
                    End If

                    ' The grid is locked so the selection cannot change while a new record is
                    ' typed in. The browsing and toolbar actions are disabled until Save or Cancel
                    ' is used.
                    dgvCards_CardInfo.Enabled = False
                    txtCards_CardNo.Enabled = True             'Disabled upon editing data
                    txtCards_PIN.Enabled = True
                    btnCards_StfNoSel.Enabled = True
                    dtpCards_StDate.Enabled = True
                    dtpCards_ExpDate.Enabled = True
                    cboCards_CardType.Enabled = True
                    cbbCard_SkipAPB.SelectedItem = "None"
                    chkCards_IMX.Checked = False
                    ChkCard_IMXcessMgmt.Checked = False
                    cboCards_ShowAs.Enabled = False             'Disabled upon editing data
                    btnCards_ResetSkipAPB.Enabled = False
                    PnlSearch_Cards.Visible = False        'Disabled upon editing data
                    tsbtnCards_PersonnelCard.Enabled = False    'Disabled upon editing data
                    tsbtnCards_Advance.Enabled = False          'Disabled upon editing data
                    tsbtnCards_Mngt.Enabled = False             'Disabled upon editing data
                    CardS_Upload_Remove.Enabled = False         'Disabled upon editing data
                    tsbtnCard_Report.Enabled = False            'Disabled upon editing data
                    tsbtnDelCard_batch.Enabled = False          'Disabled upon editing data
                    tsbtnCard_Sorting.Enabled = False           'Disabled upon editing data
                    tsbtnCard_Close.Enabled = False             'Disabled upon editing data
                    tsbtnCard_Cancel.Enabled = True
                    tsbtnCard_Save.Enabled = True
                    btnCards_StfNoSel.Enabled = True
                    btnCards_AccSel.Enabled = True
                    btnCards_SelFlr.Enabled = True
                    cbbCard_SkipAPB.Enabled = True
                    chkCards_IMX.Enabled = True
                    ChkCard_IMXcessMgmt.Enabled = True
                    chkCards_CPAccess.Enabled = True
                    btnCards_FlrSelTag.Enabled = True
                    txtCards_CardNo.Focus()

                    txtCards_PIN.Text = ""
                    txtCards_StfNo.Text = ""
                    txtCards_Name.Text = ""
                    txtCards_Dept.Text = ""
                    txtCards_Post.Text = ""
                    txtCards_CardNo.Text = ""
                    txtCards_LiftAcc.Text = ""
                    txtCards_DoorAcc.Text = ""
                    txtCards_FlrSelTag.Text = ""

                    dtpCards_StDate.Value = Now
                    ' The default validity runs ten years from the current moment. For example, a
                    ' card started now expires on the same day and time ten years later.
                    dtpCards_ExpDate.Value = DateAdd(DateInterval.Year, 10, Now)
                    cboCards_CardType.SelectedIndex = cboCards_CardType.Items.IndexOf("User Card")
                    chkCards_CPAccess.Checked = False

                    ' Stores the default expiry after it has been set, so later code can compare
                    ' against the value the form started with.
                    CurrentExpDate = dtpCards_ExpDate.Value

                    ' The button that reads a card number is offered only when arrModule has
                    ' "IMXcess" and EncoderType is not the string "0".
                    If (arrModule.IndexOf("IMXcess") >= 0) And (EncoderType <> "0") Then
                        btnCards_GetCardNo.Visible = True
                    Else
                        btnCards_GetCardNo.Visible = False
                    End If

                    ' With the "CarParkLimit" module, a new card starts with car-park access
                    ' ticked and "CPA ACC" already in the door-access box.
                    If arrModule.IndexOf("CarParkLimit") >= 0 Then
                        chkCards_CPAccess.Checked = True
                        txtCards_DoorAcc.Text = "CPA ACC"
                    End If

                Case "E"c  'Editing mode
                    ' Editing uses much the same enabling as adding, except that the card number
                    ' cannot be changed and the field values already loaded are kept rather than
                    ' cleared.
                    dgvCards_CardInfo.Enabled = False
                    txtCards_CardNo.Enabled = False             'Disabled upon editing data
                    txtCards_PIN.Enabled = True
                    btnCards_StfNoSel.Enabled = True
                    dtpCards_StDate.Enabled = True
                    dtpCards_ExpDate.Enabled = True
                    cboCards_CardType.Enabled = True
                    cbbCard_SkipAPB.Enabled = True
                    chkCards_IMX.Enabled = True
                    ChkCard_IMXcessMgmt.Enabled = True
                    btnCards_ResetSkipAPB.Enabled = False
                    cboCards_ShowAs.Enabled = False             'Disabled upon editing data
                    PnlExt_Cards.Visible = False
                    PnlSearch_Cards.Visible = False        'Disabled upon editing data
                    tsbtnCards_PersonnelCard.Enabled = False    'Disabled upon editing data
                    tsbtnCards_Advance.Enabled = False          'Disabled upon editing data
                    tsbtnCards_Mngt.Enabled = False             'Disabled upon editing data
                    CardS_Upload_Remove.Enabled = False         'Disabled upon editing data
                    tsbtnCard_Report.Enabled = False            'Disabled upon editing data
                    tsbtnDelCard_batch.Enabled = False          'Disabled upon editing data
                    tsbtnCard_Sorting.Enabled = False           'Disabled upon editing data
                    tsbtnCard_Close.Enabled = False             'Disabled upon editing data
                    tsbtnCard_Cancel.Enabled = True
                    tsbtnCard_Save.Enabled = True
                    btnCards_StfNoSel.Enabled = True
                    btnCards_AccSel.Enabled = True
                    btnCards_SelFlr.Enabled = True
                    chkCards_CPAccess.Enabled = True
                    btnCards_FlrSelTag.Enabled = True
                    ' The extension button is enabled only when the grid has a selected row for it
                    ' to act on.
                    If dgvCards_CardInfo.SelectedRows.Count > 0 Then
                        BtnExt_Cards.Enabled = True
                    Else
                        BtnExt_Cards.Enabled = False
                    End If

                    CurrentExpDate = dtpCards_ExpDate.Value
                    ' The card-number reader is always hidden while editing, whatever modules are
                    ' present.
                    btnCards_GetCardNo.Visible = False

                    '20110712
                    LoadcbbSkipAPB(cbbCard_SkipAPB.SelectedItem)

                ' The browsing state. The grid is unlocked, all input fields are disabled, and the
                ' toolbar actions come back, each gated by a permission code below.
                Case "D"c 'Default mode: no editing or adding occur

                    dgvCards_CardInfo.Enabled = True
                    txtCards_CardNo.Enabled = False             'Disabled upon editing data
                    txtCards_PIN.Enabled = False
                    btnCards_StfNoSel.Enabled = False
                    dtpCards_StDate.Enabled = False
                    dtpCards_ExpDate.Enabled = False
                    cboCards_CardType.Enabled = False
                    cbbCard_SkipAPB.Enabled = False
                    chkCards_IMX.Enabled = False
                    ChkCard_IMXcessMgmt.Enabled = False
                    btnCards_ResetSkipAPB.Enabled = True
                    cboCards_ShowAs.Enabled = True
                    PnlExt_Cards.Visible = False
                    PnlSearch_Cards.Visible = False        'Disabled upon editing data
                    btnCards_FlrSelTag.Enabled = False

                    tsbtnCards_PersonnelCard.Enabled = True    'Disabled upon editing data
                    tsbtnCards_Advance.Enabled = True          'Disabled upon editing data
                    tsbtnCards_Mngt.Enabled = True             'Disabled upon editing data
                    CardS_Upload_Remove.Enabled = True         'Disabled upon editing data
                    tsbtnCard_Report.Enabled = True            'Disabled upon editing data
                    tsbtnDelCard_batch.Enabled = True          'Disabled upon editing data
                    tsbtnCard_Sorting.Enabled = True           'Disabled upon editing data
                    tsbtnCard_Close.Enabled = True             'Disabled upon editing data
                    tsbtnCard_Cancel.Enabled = False
                    tsbtnCard_Save.Enabled = False
                    btnCards_StfNoSel.Enabled = False
                    btnCards_AccSel.Enabled = False
                    btnCards_SelFlr.Enabled = False
                    chkCards_CPAccess.Checked = False

                    ' - lift
                    If arrModule.IndexOf("Lift") >= 0 Or arrModule.IndexOf("Demo") >= 0 Or arrModule.IndexOf("LiftLimit") >= 0 Then
                        lblCards_FlrAcc.Visible = True
                        txtCards_LiftAcc.Visible = True
                        btnCards_SelFlr.Visible = True
                    Else
                        lblCards_FlrAcc.Visible = False
                        txtCards_LiftAcc.Visible = False
                        btnCards_SelFlr.Visible = False
                    End If

                    ' - carpark
                    If arrModule.IndexOf("CarPark") >= 0 Or arrModule.IndexOf("Demo") >= 0 Or arrModule.IndexOf("CarParkLimit") >= 0 Then
                        chkCards_CPAccess.Visible = True
                        chkCards_CPAccess.Enabled = False
                    Else
                        chkCards_CPAccess.Visible = False
                    End If

                    ' Each toolbar button below is enabled only when Card contains its matching
                    ' code. A missing code disables the button.
                    If Card.IndexOf("CRD11") >= 0 Then  'Add card
                        tsbtnCard_Add.Enabled = True
                    Else
                        tsbtnCard_Add.Enabled = False
                    End If
                    If Card.IndexOf("CRD12") >= 0 Then  'Edit card
                        tsbtnCard_Edit.Enabled = True
                    Else
                        tsbtnCard_Edit.Enabled = False
                    End If
                    If Card.IndexOf("CRD13") >= 0 Then  'Delete card
                        tsbtnCard_Del.Enabled = True
                    Else
                        tsbtnCard_Del.Enabled = False
                    End If
                    ' Either right (CRD14 download, CRD15 upload) enables Upload/Remove.
                    If Card.IndexOf("CRD14") >= 0 Then  'download card
                        CardS_Upload_Remove.Enabled = True
                    Else
                        CardS_Upload_Remove.Enabled = False
                    End If
                    If Card.IndexOf("CRD15") >= 0 Or Card.IndexOf("CRD14") >= 0 Then  'upload card
                        CardS_Upload_Remove.Enabled = True
                    Else
                        CardS_Upload_Remove.Enabled = False
                    End If
                    If Card.IndexOf("CRD70") >= 0 Then  'temporary card grpbox
                        tsbtnCard_TempCard.Enabled = True
                    Else
                        tsbtnCard_TempCard.Enabled = False
                    End If
                    If Card.IndexOf("CRD20") >= 0 Then  'Personnel card grpbox
                        tsbtnCard_Personnel.Enabled = True
                    Else
                        tsbtnCard_Personnel.Enabled = False
                    End If


                    ' Restores the default dates and refreshes the upload and total counters. Both
                    ' counter routines are called with an empty string argument.
                    BtnExt_Cards.Enabled = False
                    dtpCards_StDate.Value = Now
                    dtpCards_ExpDate.Value = DateAdd(DateInterval.Year, 10, Now)
                    btn_Refresh.Visible = False
                    CountUploadedCard("")
                    TotalCards("")
                    btnCards_GetCardNo.Visible = False

                    ' The IMXcess management checkbox is shown only when the IMXcess module exists
                    ' and the IMX checkbox is ticked for the loaded card.
                    If arrModule.IndexOf("IMXcess") >= 0 Then
                        If chkCards_IMX.Checked Then
                            ChkCard_IMXcessMgmt.Visible = True
                        Else
                            ChkCard_IMXcessMgmt.Visible = False
                        End If
                    Else
                        ChkCard_IMXcessMgmt.Visible = False
                    End If

                    ' Leaves the Skip APB choices reloaded with "None" as the starting selection.
                    LoadcbbSkipAPB("None")

            End Select

        Catch ex As Exception
            LOG.WriteErrLog(ErrLevel.Errs, "frmCards - SetControl_Card : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Blanks the card's text fields and moves focus to the toolbar. Unlike SetControl_Card it
    ''' leaves dates, combos and checkboxes unchanged.
    ''' </summary>
    Private Sub ResetCardControls()
        txtCards_CardNo.Text = ""
        txtCards_PIN.Text = ""
        txtCards_StfNo.Text = ""
        txtCards_Name.Text = ""
        txtCards_Dept.Text = ""
        txtCards_Post.Text = ""
        txtCards_CardNo.Text = ""
        txtCards_LiftAcc.Text = ""
        txtCards_DoorAcc.Text = ""
        tsCard.Focus()
    End Sub

    ''' <summary>
    ''' Returns True only when SELECT on Accessibility returns at least one row. A failed query
    ''' shows a message and returns False. An exception is logged and also returns False. The
    ''' connection is closed in every case.
    ''' </summary>
    Private Function CheckDoorAccess() As Boolean
        Dim dbCon As New clsDatabase
        Dim str As String = "SELECT * FROM Accessibility"
        Dim rs As New ArrayList

        dbCon.DBServer = DBPath
        Try
            If dbCon.ExecuteSQLQuery(str, rs) = False Then
                LOG.WriteErrLog(ErrLevel.Errs, "Cards - CheckDoorAccess: Unable to query door accessibility")
                MsgBox("Unable to query Door Accessibility from database", MsgBoxStyle.Exclamation, "MAIS - Cards")

                Return False
            End If

            Return rs.Count > 0

        Catch ex As Exception
            LOG.WriteErrLog(ErrLevel.Errs, "frmCards - CheckDoorAccess : " & ex.Message)
            Return False
        Finally
            dbCon.Close()
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds the card-type combo and CardTypeList from the CardType table. PopulateCardGrid
    ''' relies on the two lists having the same order.
    ''' </summary>
    Private Sub PopulateCardType()
        Dim dbCon As New clsDatabase
        Dim str As String = "SELECT Distinct CardType, Description, TransColor FROM CardType ORDER BY CardType"
        Dim rs As New ArrayList
        Dim MyCardType() As String
        Dim iIndex As Integer

        dbCon.DBServer = DBPath

        Try
            ' Both lists are emptied first, so calling this again does not create duplicate
            ' entries in them.
            CardTypeList.Clear()
            cboCards_CardType.Items.Clear()

            If dbCon.ExecuteSQLQuery(str, rs) = False Then
                MsgBox("Unable to load card type data from database", MsgBoxStyle.Exclamation, "MAIS - Cards")
                LOG.WriteErrLog(ErrLevel.Errs, "frmCards - PopulateCardType : Failed to retrieve info from CardType table <" & str & ">")
                Exit Sub
            End If

            If rs.Count > 0 Then
                For iIndex = 0 To rs.Count - 1
                    ' Each result row arrives as one pipe-delimited string with the selected
                    ' columns in order: type code, description, colour. A row "A|B|C" puts "B"
                    ' into the combo at position i, "A" into CardTypeList at position i, and "C"
                    ' into CardTypeColorList.
                    MyCardType = Split(rs(iIndex), "|")
                    cboCards_CardType.Items.Add(Trim(MyCardType(1)))
                    CardTypeList.Add(Trim(MyCardType(0)))

                    'to update grid color
                    CardTypeColorList.Add(Trim(MyCardType(2)))
                Next

                ' Selects "User Card" by default. If no description matches, IndexOf gives -1 and
                ' the combo is left with nothing selected.
                cboCards_CardType.SelectedIndex = cboCards_CardType.Items.IndexOf("User Card")
            Else
                Exit Sub
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrLevel.Errs, "frmCards - PopulateCardType : " & ex.Message)

        Finally
            dbCon.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the card grid from Cards left-joined to Personnel, so cards with no matching staff
    ''' record still appear. It formats or masks each cell, adds Status and optional CP Access
    ''' columns, then selects row CardsCol and loads that card's details.
    ''' </summary>
    Public Sub PopulateCardGrid(ByVal Condition As String)
        Dim iIndex As Integer, iIndexRow As Integer
        Dim sSQL As String = ""
        Dim ds As New DataSet
        Dim dbCon As New clsDatabase
        Dim dtable As DataTable
        Dim myTableName As String = Nothing

        dbCon.DBServer = DBPath

        Try
            ' myTableName ends up as an empty or Nothing string, and either adds nothing to the
            ' SQL. Condition is inserted as-is between the join and ORDER BY, so it must be empty
            ' or a clause that ends with a space.
            If Condition = Nothing Then
                myTableName = ""
            End If
            If arrModule.IndexOf("Lift") >= 0 Or arrModule.IndexOf("Demo") >= 0 Or arrModule.IndexOf("LiftLimit") >= 0 Then      '20130207
                ' The lift query includes LiftAccTag. Card type therefore sits at column 7 here
                ' and at column 6 in the other query, and the type-conversion test further down
                ' allows for both.
                sSQL = "SELECT Cards.CardNo AS [Card No], " & _
                               "Cards.StaffNo AS [" & CStaff & " No], " & _
                               "Cards.PIN AS [PIN], " & _
                               "Personnel.Name AS [Name], " & _
                               "Cards.Expiry_Date AS [Expiry Date], " & _
                               "Cards.AccTag AS [Access Rights], " & _
                               "Cards.LiftAccTag AS [Lift Access Rights], " & _
                               "Cards.CardType AS [Card Type], " & _
                               "Cards.TmpCardNo AS [Temporary Card], " & _
                               "Cards.SendBit " & _
                               "FROM Cards LEFT OUTER JOIN Personnel ON Cards.StaffNo = Personnel.StaffNo " & myTableName & Condition & "ORDER BY Cards.CardNo "
            Else
                sSQL = "SELECT Cards.CardNo as [Card No], " & _
                               "Cards.StaffNo as [" & CStaff & " No], " & _
                               "Cards.PIN as [PIN], " & _
                               "Personnel.Name AS [Name], " & _
                               "Cards.Expiry_Date as [Expiry Date], " & _
                               "Cards.AccTag as [Access Rights], " & _
                               "Cards.CardType as [Card Type], " & _
                               "Cards.TmpCardNo as [Temporary Card], " & _
                               "Cards.SendBit " & _
                               "FROM Cards LEFT OUTER JOIN Personnel ON Cards.StaffNo = Personnel.StaffNo " & myTableName & Condition & "ORDER BY Cards.CardNo "
            End If

            If dbCon.ExecuteSQLTable(sSQL, ds) Then
                dtable = ds.Tables(0)
                If dtable.Rows.Count > 0 Then
                    ' Status is added as the last column. The loop below stops at Columns.Count -
                    ' 2, which is SendBit, and writes each row's Status one column to its right.
                    dtable.Columns.Add("Status")

                    ' These arrays are resized to match the rows, in card-number order. Their slot
                    ' i always refers to grid row i.
                    ReDim aCardNo(dtable.Rows.Count - 1)
                    ReDim aName(dtable.Rows.Count - 1)      '20110328
                    ReDim aStfNo(dtable.Rows.Count - 1)

                    For iIndexRow = 0 To dtable.Rows.Count - 1
                        For iIndex = 0 To dtable.Columns.Count - 2
                            If iIndex = 0 Then
                                If Trim(dtable.Rows(iIndexRow).Item(iIndex)) = txtCards_CardNo.Text.Trim Then
                                    ' currentRowIndex records the row whose card number equals the
                                    ' card number currently in the text box.
                                    currentRowIndex = iIndexRow
                                End If

                                aCardNo(iIndexRow) = Trim(dtable.Rows(iIndexRow).Item(iIndex))       'Add ID into array
                            ElseIf iIndex = 1 Then
                                ' A staff number of "_" is shown blank and nothing is stored in
                                ' aStfNo for that row.
                                If dtable.Rows(iIndexRow).Item(iIndex) = "_" Then
                                    dtable.Rows(iIndexRow).Item(iIndex) = ""
                                Else
                                    aStfNo(iIndexRow) = Trim(dtable.Rows(iIndexRow).Item(iIndex))      '20090212
                                End If
                            ElseIf iIndex = 2 Then
                                ' The real PIN is shown only when Card contains "CRD16". Otherwise
                                ' every PIN cell shows "****".
                                If Card.IndexOf("CRD16") >= 0 Then
                                    dtable.Rows(iIndexRow).Item(iIndex) = Trim(dtable.Rows(iIndexRow).Item(iIndex))
                                Else
                                    dtable.Rows(iIndexRow).Item(iIndex) = "****"
                                End If
                            ElseIf iIndex = 3 Then
                                If dtable.Rows(iIndexRow).Item(iIndex) Is System.Convert.DBNull Then
                                    dtable.Rows(iIndexRow).Item(iIndex) = ""
                                Else
                                    dtable.Rows(iIndexRow).Item(iIndex) = Trim(dtable.Rows(iIndexRow).Item(iIndex))
                                End If
                                aName(iIndexRow) = Trim(dtable.Rows(iIndexRow).Item(iIndex))    '20110412
                            ElseIf iIndex = 4 Then

                                ' The stored expiry text is read as characters 1-4, 5-6 and 7-8
                                ' and put back together day first, so a value laid out as YYYYMMDD
                                ' is shown as DD/MM/YYYY.
                                dtable.Rows(iIndexRow).Item(iIndex) = Mid(dtable.Rows(iIndexRow).Item(iIndex), 7, 2) & "/" & Mid(dtable.Rows(iIndexRow).Item(iIndex), 5, 2) & "/" & Mid(dtable.Rows(iIndexRow).Item(iIndex), 1, 4)

                            ElseIf (arrModule.IndexOf("Lift") >= 0 Or arrModule.IndexOf("Demo") >= 0 Or arrModule.IndexOf("LiftLimit") >= 0) And iIndex = 7 Or arrModule.IndexOf("Lift") < 0 And arrModule.IndexOf("Demo") < 0 And arrModule.IndexOf("LiftLimit") < 0 And iIndex = 6 Then

                                ' Swaps the stored type code for its description: the code's
                                ' position in CardTypeList is used to pick the combo item at that
                                ' same position.
                                dtable.Rows(iIndexRow).Item(iIndex) = cboCards_CardType.Items(CardTypeList.IndexOf(Trim(dtable.Rows(iIndexRow).Item(iIndex))))


                            ElseIf iIndex = dtable.Columns.Count - 2 Then
                                ' SendBit 0 gives "Inactive" in Status, and any other value gives
                                ' "Active".
                                If Trim(dtable.Rows(iIndexRow).Item(iIndex)) = 0 Then
                                    dtable.Rows(iIndexRow).Item(iIndex + 1) = "Inactive"
                                Else
                                    dtable.Rows(iIndexRow).Item(iIndex + 1) = "Active"
                                End If
                            Else
                                ' The remaining columns (access rights and temporary card) have
                                ' nulls turned into blanks and their text trimmed.
                                If dtable.Rows(iIndexRow).Item(iIndex) Is System.Convert.DBNull Then
                                    dtable.Rows(iIndexRow).Item(iIndex) = ""
                                Else
                                    dtable.Rows(iIndexRow).Item(iIndex) = Trim(dtable.Rows(iIndexRow).Item(iIndex))
                                End If
                            End If
                        Next
                    Next

                    ' Batch delete and autocomplete depend on whether the query returned any rows.
                    tsbtnDelCard_batch.Enabled = True

                    NoAutoComplete = False

                Else
                    tsbtnDelCard_batch.Enabled = False
                    NoAutoComplete = True

                End If
                ' SendBit is dropped once Status has been worked out. Setting dtable to Nothing
                ' only clears the local variable; the table stays in ds and is bound to the grid
                ' below.
                dtable.Columns.Remove("SendBit")
                dtable = Nothing

                'checking all carpark cards ONLY when has Car Park Module
                If arrModule.IndexOf("CarPark") >= 0 Or arrModule.IndexOf("Demo") >= 0 Or arrModule.IndexOf("CarParkLimit") >= 0 Then
                    '04112009 load array CPCards variable for Carpark cards sending checking
                    LoadCPCards()
                    '03112009 add a column to data table ds to display carpark access - for display purpose
                    ds.Tables(0).Columns.Add("CP Access")
                    ' Rows whose card number is in CPCards get "Yes" in the CP Access column. All
                    ' other rows leave that cell empty.
                    For iIndexRow = 0 To ds.Tables(0).Rows.Count - 1
                        If CPCards.IndexOf(Trim(ds.Tables(0).Rows(iIndexRow).Item(0))) >= 0 Then
                            ds.Tables(0).Rows(iIndexRow).Item(ds.Tables(0).Columns.Count - 1) = "Yes"

                        End If
                    Next
                End If

                dgvCards_CardInfo.DataSource = ds.Tables(0)

                ' An empty result clears the detail fields and returns early. The PIN-column check
                ' at the end does not run in that case.
                If dgvCards_CardInfo.RowCount <= 0 Then
                    ClearData()     '20110516
                    Exit Sub
                End If

                ' A CardsCol outside the grid's rows moves the selection to the last row,
                ' e.g. with 5 rows a CardsCol of 7 becomes 4.
                If CardsCol >= dgvCards_CardInfo.RowCount Or CardsCol < 0 Then
                    CardsCol = dgvCards_CardInfo.RowCount - 1
                End If

                If dgvCards_CardInfo.RowCount > 0 Then
                    ' The selection is moved to the first cell of row CardsCol, and that row's
                    ' card number is passed to LoadCardsInfo to fill the detail fields.
                    dgvCards_CardInfo.CurrentCell = dgvCards_CardInfo.Item(0, CardsCol)
                    LoadCardsInfo(dgvCards_CardInfo.Rows(CardsCol).Cells(0).Value)
                End If


            Else
                ' If the query fails, a message is shown, the SQL text is logged, and the grid
                ' keeps whatever it showed before.
                MsgBox("Unable to load data from database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(ErrLevel.Errs, "frmCards - PopulateCardGrid : Failed to retrieve info from Cards table <" & sSQL & ">")
                Exit Sub
            End If

            ' When the PIN box hides its text with "*", the PIN column (index 2) is hidden in the
            ' grid as well.
            If txtCards_PIN.PasswordChar = "*" Then
                dgvCards_CardInfo.Columns(2).Visible = False
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrLevel.Errs, "frmCards - PopulateCardGrid : " & ex.Message)
        Finally
            dbCon.Close()
        End Try
    End Sub

End Class
