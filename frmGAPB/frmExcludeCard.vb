''' <summary>
''' Maintains the list of cards excluded from one anti-passback group, stored as tag and card rows
''' in AntiPassback_ExcludeCard. On load, the group's controller type is looked up; it decides
''' whether candidate cards come from Cards or CP_Card, and the grid is filled with the cards
''' already excluded. Toolbar buttons move the form between display, new and edit modes through
''' SetCtrl_ExCard, whose CurMode value SaveExCard later reads. Edits happen only in the grid and
''' the two card combos, which are kept complementary. Nothing reaches the database until Save
''' deletes the group's rows and reinserts every grid row, and each save or delete also writes an
''' AuditTrail row.
''' </summary>
Public Class frmExcludeCard

    ''' <summary>
    ''' Group tag whose exclusions are edited. The caller must set it, together with DBPath, CStaff
    ''' and QueryCtrlType_MF, before the form loads, because Load already queries with them.
    ''' </summary>
    Public GrpTag As String
    Public DBPath As String
    ''' <summary>
    ''' Holds "Door" or "CP" after load, or Nothing when the controller type is not recognised. It
    ''' is overwritten at load, so a value set by the caller is not kept, and every repopulation of
    ''' the card combos branches on it.
    ''' </summary>
    Public CtrlType As String
    ''' <summary>
    ''' Text placed before " No." and " Name" in the search labels, and inside the staff number
    ''' column alias of the queries.
    ''' </summary>
    Public CStaff As String
    Public User As String
    ''' <summary>
    ''' SQL fragment inserted verbatim by RetrieveCtrlType between the Reader to AntiPassback join
    ''' and the group tag filter.
    ''' </summary>
    Public QueryCtrlType_MF As String
    Dim FrmTitle As String = Nothing
    ''' <summary>
    ''' Candidate card numbers last loaded into the start and end combos.
    ''' </summary>
    Private sCardNo() As String
    ''' <summary>
    ''' Card, staff number and name of each grid row from the last PopulateExCardDGV, kept index
    ''' aligned; they feed the search box autocomplete.
    ''' </summary>
    Private aCardNo() As String
    Private aStaffNo() As String
    Private aName() As String
    ''' <summary>
    ''' True only when the last PopulateExCardDGV returned rows, so the search autocomplete is
    ''' filled only when the arrays hold current data.
    ''' </summary>
    Private AutoComplete As Boolean
    Private ExCardGrpRow As Integer
    ''' <summary>
    ''' Current mode, "N", "E" or "D", written by SetCtrl_ExCard and read by SaveExCard to choose
    ''' between insert and update.
    ''' </summary>
    Private CurMode As String
    Private LOG As New clsLogs.clsLogs

#Region "Form Main Ctrl"
    Private Sub frmExcludeCard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadFromStartUp()
    End Sub

    Private Sub tsbtnExCard_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnExCard_Close.Click
        Me.Close()
    End Sub

    Private Sub tsbtnExCard_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnExCard_New.Click
        'Set control for new mode
        SetCtrl_ExCard("N")
    End Sub

    Private Sub tsbtnExCard_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnExCard_Edit.Click
        ' Reload the grid as the Refresh button does, then set control for edit mode
        btn_Refresh_Click(sender, e)
        SetCtrl_ExCard("E")
    End Sub

    Private Sub tsbtnExCard_Del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnExCard_Del.Click
        ' Removes every excluded card of the group, not only the selected row, then reloads the
        ' grid and returns those cards to the candidate combos. The tag comes from
        ' txtExCard_GrpTag, which LoadFromStartUp filled.
        DeleteExCard()
        PopulateExCardDGV()
        AuditTrail("Delete Antipassback Excluded group <" & txtExCard_GrpTag.Text & ">", "GAPB - Excluded Card", "Delete Excluded AntiPassback")
        If CtrlType = "Door" Then
            PopulateCardNo_Card()
        ElseIf CtrlType = "CP" Then
            PopulateCardNo_CP()
        End If
        ' Display mode picks its buttons from the reloaded grid's row count.
        SetCtrl_ExCard("D")
    End Sub

    Private Sub btn_Refresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Refresh.Click
        ' Reloads the full, unfiltered list after a search; the button hides itself until the next
        ' search shows it again.
        PopulateExCardDGV()
        btn_Refresh.Visible = False
    End Sub

    Private Sub tsbtnExCard_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnExCard_Search.Click
        PnlSearch_Cards.Visible = True
        ' If card number was already checked, setting it again raises no CheckedChanged, so the
        ' autocomplete list is left as it was.
        rbtnSrchCardNo_Cards.Checked = True
        txtSrch_Cards.Text = ""
        txtSrch_Cards.Focus()
    End Sub

    Private Sub tsbtnExCard_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnExCard_Save.Click
        ' An empty grid is refused here, so Save never leaves a group with no rows; only the
        ' Delete button does that.
        If dgvExCard_Info.RowCount > 0 Then
            ' Save replaces the stored set with the grid: the group's rows are deleted first, then
            ' each grid row is inserted, so a card removed from the grid drops out of the
            ' database.
            DeleteExCard()
            SaveExCard()
            PopulateExCardDGV()
            If CtrlType = "Door" Then
                PopulateCardNo_Card()
            ElseIf CtrlType = "CP" Then
                PopulateCardNo_CP()
            End If
            SetCtrl_ExCard("D")
        Else
            MsgBox("There are no excluded card selected.", MsgBoxStyle.Critical, FrmTitle)
        End If

    End Sub

    Private Sub tsbtnExCard_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnExCard_Cancel.Click

        ' Cancel discards unsaved grid changes by reloading both the grid and the candidate combos
        ' from the database before returning to display mode.
        PopulateExCardDGV()
        If CtrlType = "Door" Then
            PopulateCardNo_Card()
        ElseIf CtrlType = "CP" Then
            PopulateCardNo_CP()
        End If
        SetCtrl_ExCard("D")

    End Sub

    Private Sub btnExCard_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExCard_Add.Click
        AddToDGV(cbbExCard_Option.SelectedIndex)
    End Sub

    Private Sub btnExCard_Rem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExCard_Rem.Click
        RemSelectedDGV()
    End Sub

    Private Sub cbbExCard_Option_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbbExCard_Option.SelectedIndexChanged
        ' The option index selects all cards (0), a range (1) or one card (2).
        SetCbbCtrl_CardNo(sender.SelectedIndex)
    End Sub

    Private Sub cbbExCard_SCardNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbbExCard_SCardNo.SelectedIndexChanged, cbbExCard_ECardNo.SelectedIndexChanged
        ' Keeps the start index no greater than the end index. Picking start 5 while end is 2
        ' moves end to 5, and picking end 1 while start is 3 moves start to 1. The correcting
        ' assignment raises this handler again for the other combo, but its condition is then
        ' false, so it stops.
        Select Case sender.name
            Case "cbbExCard_SCardNo"
                If cbbExCard_SCardNo.SelectedIndex > cbbExCard_ECardNo.SelectedIndex Then
                    cbbExCard_ECardNo.SelectedIndex = cbbExCard_SCardNo.SelectedIndex
                End If
            Case "cbbExCard_ECardNo"
                If cbbExCard_ECardNo.SelectedIndex < cbbExCard_SCardNo.SelectedIndex Then
                    cbbExCard_SCardNo.SelectedIndex = cbbExCard_ECardNo.SelectedIndex
                End If
        End Select

    End Sub

    Private Sub dgvExCard_Info_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvExCard_Info.CellClick
        If dgvExCard_Info.RowCount > 0 Then
            ' ExCardGrpRow keeps the clicked row index so RemSelectedDGV can reselect a nearby
            ' row.
            ExCardGrpRow = dgvExCard_Info.CurrentCell.RowIndex

            btnExCard_Rem.Enabled = True
        Else
            btnExCard_Rem.Enabled = False
        End If
    End Sub

    Private Sub rbtnSrchCardNo_Cards_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnSrchCardNo_Cards.CheckedChanged, rbtnSrchName_Cards.CheckedChanged, rbtnStfNo_Cards.CheckedChanged
        ' This runs for each CheckedChanged, including the button being unchecked, and each run
        ' clears the list before adding the array for the button named by sender; labels change
        ' only when AutoComplete is true.
        txtSrch_Cards.AutoCompleteCustomSource.Clear()
        If AutoComplete Then

            Select Case sender.name
                Case "rbtnSrchCardNo_Cards"
                    lblSearchTag_Cards.Text = "Card No."
                    txtSrch_Cards.AutoCompleteCustomSource.AddRange(aCardNo)
                Case "rbtnSrchName_Cards"
                    rbtnSrchName_Cards.Text = CStaff & " Name"
                    txtSrch_Cards.AutoCompleteCustomSource.AddRange(aName)
                Case "rbtnStfNo_Cards"
                    rbtnStfNo_Cards.Text = CStaff & " No."
                    txtSrch_Cards.AutoCompleteCustomSource.AddRange(aStaffNo)
            End Select

        End If
    End Sub

    Private Sub btnSrchOK_Cards_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSrchOK_Cards.Click
        SearchCondition()
        ' The search replaces the grid with the matches, so Refresh is shown to bring back the
        ' full list.
        btn_Refresh.Visible = True
    End Sub

    Private Sub btnSrchCanc_Cards_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSrchCanc_Cards.Click
        PnlSearch_Cards.Visible = False
        ' Closing the search panel reloads the full list, undoing any earlier filter.
        PopulateExCardDGV()
        btn_Refresh.Visible = False
    End Sub

    Private Sub txtSrch_Cards_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSrch_Cards.KeyDown
        ' Enter runs the same search as the OK button.
        If e.KeyCode = Keys.Enter Then
            SearchCondition()
            btn_Refresh.Visible = True
        End If
    End Sub

#End Region

#Region "Card No Control"
    ''' <summary>
    ''' Fills both card combos with the non-TMP cards from Cards that are not yet excluded for this
    ''' group, so a card already stored cannot be picked again.
    ''' </summary>
    Private Sub PopulateCardNo_Card()
        Dim DB As New clsDB.clsDatabase
        DB.DBServer = DBPath
        Dim DTb As New ArrayList
        Dim strSQL As String
        Dim DR As Integer
        Dim aData() As String
        Try
            strSQL = "SELECT Cards.CardNo FROM Cards WHERE Cards.CardType <> 'TMP' AND Cards.CardNo NOT IN (SELECT CardNo FROM AntiPassback_ExcludeCard WHERE AntiPassbackTag = '" & SqlText(GrpTag) & "')"
            ' On a failed query the message is shown, but execution continues and the combos are
            ' still cleared below.
            If Not DB.ExecuteSQLQuery(strSQL, DTb) Then
                MsgBox("Unable to retrieve card info from the database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ErrorLevel.Errors, "frmExcludeCard - PopulateCardNo_Card : Failed to retrieve info from Cards table <" & strSQL & ">")
            End If
            cbbExCard_SCardNo.Items.Clear()
            cbbExCard_SCardNo.AutoCompleteCustomSource.Clear()
            cbbExCard_ECardNo.Items.Clear()
            If DTb.Count > 0 Then
                ReDim sCardNo(DTb.Count - 1)
                For DR = 0 To DTb.Count - 1
                    ' Each row arrives as a string whose fields are separated by "|"; only the
                    ' first field, the card number, is kept.
                    aData = Split(DTb(DR), "|")
                    sCardNo(DR) = Trim(aData(0))
                Next DR
                cbbExCard_SCardNo.Items.AddRange(sCardNo)
                cbbExCard_ECardNo.Items.AddRange(sCardNo)
                ' Autocomplete is filled only for the start combo, which the single card option
                ' reads as typed text.
                cbbExCard_SCardNo.AutoCompleteCustomSource.AddRange(sCardNo)
                ' After the Clear both indexes are -1. Setting start to 0 makes the sync handler
                ' move end to 0 as well, so the next line finds it already set.
                cbbExCard_SCardNo.SelectedIndex = 0
                cbbExCard_ECardNo.SelectedIndex = 0
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Errors, "frmExCludeCard - PopulateCardNo_Card : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same as PopulateCardNo_Card, but draws candidates from CP_Card without a card type filter.
    ''' </summary>
    Private Sub PopulateCardNo_CP()
        Dim DB As New clsDB.clsDatabase
        DB.DBServer = DBPath
        Dim DTb As New ArrayList
        Dim strSQL As String
        Dim DR As Integer
        Dim aData() As String

        Try
            strSQL = "SELECT CP_Card.CardNo FROM CP_Card WHERE CP_Card.CardNo NOT IN (SELECT CardNo FROM AntiPassback_ExcludeCard WHERE AntiPassbackTag = '" & SqlText(GrpTag) & "')"
            If Not DB.ExecuteSQLQuery(strSQL, DTb) Then
                MsgBox("Unable to retrieve card info from the database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ErrorLevel.Errors, "frmExcludeCard - PopulateCardNo_CP : Failed to retrieve info from Cards table <" & strSQL & ">")
            End If
            cbbExCard_SCardNo.Items.Clear()
            cbbExCard_SCardNo.AutoCompleteCustomSource.Clear()
            cbbExCard_ECardNo.Items.Clear()
            If DTb.Count > 0 Then
                ReDim sCardNo(DTb.Count - 1)
                For DR = 0 To DTb.Count - 1
                    aData = Split(DTb(DR), "|")
                    sCardNo(DR) = Trim(aData(0))
                Next DR
                cbbExCard_SCardNo.Items.AddRange(sCardNo)
                cbbExCard_ECardNo.Items.AddRange(sCardNo)
                cbbExCard_SCardNo.AutoCompleteCustomSource.AddRange(sCardNo)
                cbbExCard_SCardNo.SelectedIndex = 0
                cbbExCard_ECardNo.SelectedIndex = 0
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Errors, "frmExCludeCard - PopulateCardNo_CP : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Item order matters: indexes 0, 1 and 2 are what SetCbbCtrl_CardNo, AddToDGV and AddRangeCard
    ''' test.
    ''' </summary>
    Private Sub PopulateOptions()
        cbbExCard_Option.Items.Add("All Card")
        cbbExCard_Option.Items.Add("Range of cards")
        cbbExCard_Option.Items.Add("Selected Card")
    End Sub

    Private Sub SetCbbCtrl_CardNo(ByVal SelectIndex As Integer)
        ' Hiding gbExCard_SelCard for index 0 also makes the combos inside it report Visible as
        ' False, which AddToDGV relies on to skip its card checks.
        Select Case SelectIndex
            Case 0
                gbExCard_SelCard.Visible = False
            Case 1 'Range
                gbExCard_SelCard.Visible = True
                lblExCard_From.Text = "From"
                lblExCard_To.Visible = True
                cbbExCard_ECardNo.Visible = True
            Case 2 'Selected
                gbExCard_SelCard.Visible = True
                lblExCard_From.Text = "Select Card"
                lblExCard_To.Visible = False
                cbbExCard_ECardNo.Visible = False
        End Select
    End Sub
#End Region

#Region "Set Ctrl"
    ''' <summary>
    ''' The order matters. Options must exist before SelectedIndex 0 is set, the grid must be filled
    ''' before SetCtrl_ExCard reads its row count, and the tag box must hold GrpTag before any save
    ''' or delete reads it.
    ''' </summary>
    Private Sub LoadFromStartUp()
        PopulateOptions()
        PopulateExCardDGV()
        ' When no reader matches or the type code is unknown, CtrlType is Nothing and neither
        ' candidate list is loaded.
        CtrlType = RetrieveCtrlType(GrpTag)
        If CtrlType = "Door" Then
            PopulateCardNo_Card()
        ElseIf CtrlType = "CP" Then
            PopulateCardNo_CP()
        End If
        txtExCard_GrpTag.Text = GrpTag
        ' Setting index 0 raises SelectedIndexChanged, which hides the card selection group.
        cbbExCard_Option.SelectedIndex = 0
        SetCtrl_ExCard("D")
    End Sub

    ''' <summary>
    ''' Modes "N" and "E" disable every toolbar button except Save and swap Close for Cancel,
    ''' showing the add and remove controls; "D" hides those. In "D", a group with excluded cards
    ''' offers Edit, Delete and Search but not New, while an empty group offers only New.
    ''' </summary>
    Private Sub SetCtrl_ExCard(ByVal Mode As String)
        Select Case Mode
            Case "N"
                tsbtnExCard_New.Enabled = False
                tsbtnExCard_Edit.Enabled = False
                tsbtnExCard_Del.Enabled = False
                tsbtnExCard_Search.Enabled = False
                tsbtnExCard_Save.Enabled = True
                tsbtnExCard_Cancel.Visible = True
                tsbtnExCard_Close.Visible = False
                btnExCard_Add.Visible = True
                btnExCard_Rem.Visible = True
                lblExCard_Option.Visible = True
                cbbExCard_Option.Visible = True

                If cbbExCard_Option.SelectedIndex = 0 Then
                    gbExCard_SelCard.Visible = False
                Else
                    gbExCard_SelCard.Visible = True
                End If
                CurMode = "N"
            Case "E"
                tsbtnExCard_New.Enabled = False
                tsbtnExCard_Edit.Enabled = False
                tsbtnExCard_Del.Enabled = False
                tsbtnExCard_Search.Enabled = False
                tsbtnExCard_Save.Enabled = True
                tsbtnExCard_Cancel.Visible = True
                tsbtnExCard_Close.Visible = False
                btnExCard_Add.Visible = True
                btnExCard_Rem.Visible = True
                lblExCard_Option.Visible = True
                cbbExCard_Option.Visible = True
                gbExCard_SelCard.Visible = True
                If cbbExCard_Option.SelectedIndex = 0 Then
                    gbExCard_SelCard.Visible = False
                Else
                    gbExCard_SelCard.Visible = True
                End If
                CurMode = "E"
            Case "D"
                tsbtnExCard_New.Enabled = True
                tsbtnExCard_Save.Enabled = False
                tsbtnExCard_Cancel.Visible = False
                tsbtnExCard_Close.Visible = True
                btnExCard_Add.Visible = False
                btnExCard_Rem.Visible = False
                lblExCard_Option.Visible = False
                cbbExCard_Option.Visible = False
                gbExCard_SelCard.Visible = False

                If dgvExCard_Info.RowCount > 0 Then
                    tsbtnExCard_Edit.Visible = True
                    tsbtnExCard_Del.Visible = True
                    tsbtnExCard_Search.Visible = True
                    tsbtnExCard_New.Visible = False
                    tsbtnExCard_Edit.Enabled = True
                    tsbtnExCard_Del.Enabled = True
                    tsbtnExCard_Search.Enabled = True
                    tsbtnExCard_New.Enabled = False
                Else
                    tsbtnExCard_Edit.Visible = False
                    tsbtnExCard_Del.Visible = False
                    tsbtnExCard_Search.Visible = False
                    tsbtnExCard_New.Visible = True
                    tsbtnExCard_Edit.Enabled = False
                    tsbtnExCard_Del.Enabled = False
                    tsbtnExCard_Search.Enabled = False
                    tsbtnExCard_New.Enabled = True
                End If
                CurMode = "D"
        End Select
    End Sub
#End Region

#Region "Populate Card Info"
    ''' <summary>
    ''' Loads the group's stored exclusions into the grid, joined to Cards and Personnel so each row
    ''' carries a staff number and name; a stored card with no matching Cards or Personnel row is
    ''' not shown. Condition is appended verbatim after the tag filter, so it must start with "
    ''' AND", as SearchCondition's clauses do.
    ''' </summary>
    Private Sub PopulateExCardDGV(Optional ByVal Condition As String = Nothing)
        Dim DB As New clsDB.clsDatabase
        DB.DBServer = DBPath
        Dim DTb As New ArrayList
        Dim strSQL As String
        Dim DR As Integer
        Dim aData() As String
        Dim aCardNo_T As String
        Dim aStaffNo_T As String
        Dim aName_T As String


        Try
            ' Column aliases do not affect the grid, which takes values by position.
            strSQL = "SELECT AntiPassback_ExcludeCard.CardNo AS [Card No], Personnel.StaffNo AS [" & CStaff & "No] , Personnel.Name AS [Name] FROM AntiPassback_ExcludeCard INNER JOIN Cards ON AntiPassback_ExcludeCard.CardNo = Cards.CardNo INNER JOIN Personnel ON Cards.StaffNo = Personnel.StaffNo WHERE AntiPassback_ExcludeCard.AntiPassbackTag = '" & SqlText(Trim(GrpTag)) & "'" & Condition & " ORDER BY AntiPassback_ExcludeCard.CardNo "
            If Not DB.ExecuteSQLQuery(strSQL, DTb) Then
                MsgBox("Unable to retrieve excluded card info from the database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ErrorLevel.Errors, "frmExcludeCard - PopulateExCardDGV : Failed to retrieve info from AntiPassback_ExcludeCard table <" & strSQL & ">")
            End If
            ' The grid is cleared before rows are added, so each call replaces the list rather
            ' than appending to it.
            dgvExCard_Info.Rows.Clear()
            If DTb.Count > 0 Then
                ' The arrays are resized only when rows exist; with no rows they keep old
                ' contents, but AutoComplete becomes False so they are not used.
                ReDim aCardNo(DTb.Count - 1)
                ReDim aName(DTb.Count - 1)
                ReDim aStaffNo(DTb.Count - 1)
                For DR = 0 To DTb.Count - 1
                    aData = Split(DTb(DR), "|")
                    aCardNo_T = Trim(aData(0))
                    aStaffNo_T = Trim(aData(1))
                    aName_T = Trim(aData(2))
                    aCardNo(DR) = aCardNo_T
                    aStaffNo(DR) = aStaffNo_T
                    aName(DR) = aName_T
                    dgvExCard_Info.Rows.Add(aCardNo_T, aStaffNo_T, aName_T)
                    ' DoEvents lets the form repaint and handle input between rows while a long
                    ' list loads.
                    Application.DoEvents()
                Next DR
                AutoComplete = True
            Else
                AutoComplete = False
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Errors, "frmExcludeCard - PopulateExCardDGV : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub
#End Region

#Region "Add/Removed Card"
    Private Sub AddToDGV(ByVal OptionMode As Integer)
        ' A combo is checked only while it is visible. Option 0 hides the selection group, so
        ' neither combo is checked, and option 2 hides the end combo, so only the start is
        ' checked.
        If cbbExCard_SCardNo.Text = Nothing And cbbExCard_SCardNo.Visible Then
            MsgBox("Please select card no", MsgBoxStyle.Critical, FrmTitle)
            cbbExCard_SCardNo.Focus()
        ElseIf cbbExCard_ECardNo.Text = Nothing And cbbExCard_ECardNo.Visible Then
            MsgBox("Please select card no", MsgBoxStyle.Critical, FrmTitle)
            cbbExCard_ECardNo.Focus()
        Else
            Select Case OptionMode
                Case 0
                    ' All cards: the grid is cleared first, so this replaces any rows already
                    ' added.
                    dgvExCard_Info.Rows.Clear()
                    AddRangeCard(False)
                Case 1
                    ' The range uses the selected list items as its bounds.
                    AddRangeCard(True, cbbExCard_SCardNo.SelectedItem, cbbExCard_ECardNo.SelectedItem)
                Case 2
                    ' Single card passes the typed start text as both bounds, so the range
                    ' condition matches that one card number.
                    AddRangeCard(True, Trim(cbbExCard_SCardNo.Text), Trim(cbbExCard_SCardNo.Text))
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Moves the current grid row's card back into both combos, appended at the end of their lists,
    ''' then removes the row.
    ''' </summary>
    Private Sub RemSelectedDGV()
        Dim tCmbValue As String
        Try
            If dgvExCard_Info.RowCount() <> 0 Then
                tCmbValue = Trim(dgvExCard_Info.CurrentRow.Cells(0).Value)
                If tCmbValue <> "" Then
                    cbbExCard_SCardNo.Items.Add(tCmbValue)
                    cbbExCard_ECardNo.Items.Add(tCmbValue)
                    dgvExCard_Info.Rows.Remove(dgvExCard_Info.CurrentRow)
                    ' Clamps the remembered row to the new last index. With 3 rows and row 2
                    ' removed, 2 rows remain and the index becomes 1.
                    If ExCardGrpRow >= dgvExCard_Info.RowCount Then
                        ExCardGrpRow = dgvExCard_Info.RowCount - 1
                    End If
                    If dgvExCard_Info.RowCount > 0 Then
                        ' Reselects a nearby row and shows the removed card in both combos so it
                        ' can be added back.
                        dgvExCard_Info.CurrentCell = dgvExCard_Info(0, ExCardGrpRow)
                        cbbExCard_SCardNo.Text = tCmbValue
                        cbbExCard_ECardNo.Text = tCmbValue
                    End If
                End If

            End If
        Catch ex As Exception
            Dim Log As New clsLogs.clsLogs
            Log.WriteErrLog(ErrorLevel.Errors, "frmExcludeCard - RemSelectedDGV : " & ex.Message)
        End Try

    End Sub
#End Region

#Region "Search"
    ''' <summary>
    ''' Adds cards from Cards to the grid, either all non-TMP cards (grid cleared first) or those
    ''' between SCardNo and ECardNo inclusive, then removes each added card from both combos. The
    ''' CP_Card join narrows the list only for the All Card option in CP mode; range and single card
    ''' queries read Cards without it.
    ''' </summary>
    Private Sub AddRangeCard(ByVal IsRangeCard As Boolean, Optional ByVal SCardNo As String = Nothing, Optional ByVal ECardNo As String = Nothing)
        Dim DB As New clsDB.clsDatabase
        DB.DBServer = DBPath
        Dim DTb As New ArrayList
        Dim strSQL As String
        Dim DR As Integer
        Dim aData() As String
        Dim aCardNo, aName, aStaffNo As String
        Dim RangeCondition As String = Nothing
        Dim CtrlSource As String = Nothing

        Try
            If IsRangeCard Then
                ' Both bounds are inclusive, so equal bounds select exactly one card.
                RangeCondition = " AND (Cards.CardNo >= '" & SqlText(Trim(SCardNo)) & "' AND Cards.CardNo <= '" & SqlText(Trim(ECardNo)) & "') "
            Else
                dgvExCard_Info.Rows.Clear()
            End If
            If CtrlType = "CP" And cbbExCard_Option.SelectedIndex = 0 Then
                CtrlSource = " INNER JOIN CP_Card ON Cards.CardNo = CP_Card.CardNo "
            End If

            strSQL = "SELECT Cards.CardNo AS [Card No], Personnel.StaffNo AS [" & CStaff & " No], Personnel.Name AS [Name] FROM Cards INNER JOIN Personnel ON Cards.StaffNo = Personnel.StaffNo " & CtrlSource & "WHERE (Cards.CardType <> 'TMP') " & RangeCondition & "ORDER BY Cards.CardNo "
            If Not DB.ExecuteSQLQuery(strSQL, DTb) Then
                MsgBox("Unable to retrieve excluded card info from the database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ErrorLevel.Errors, "frmExcludeCard - PopulateExCardDGV : Failed to retrieve info from AntiPassback_ExcludeCard table <" & strSQL & ">")
            End If

            If DTb.Count > 0 Then
                For DR = 0 To DTb.Count - 1
                    aData = Split(DTb(DR), "|")
                    aCardNo = Trim(aData(0))
                    aStaffNo = Trim(aData(1))
                    aName = Trim(aData(2))
                    dgvExCard_Info.Rows.Add(aCardNo, aStaffNo, aName)
                    ' Removing added cards keeps the combos limited to cards not yet in the grid.
                    cbbExCard_SCardNo.Items.Remove(aCardNo)
                    cbbExCard_ECardNo.Items.Remove(aCardNo)
                    Application.DoEvents()
                Next DR

                ' The combos reset to their first item, or are blanked when empty, so AddToDGV's
                ' empty text check stops a further add with no cards left.
                If cbbExCard_SCardNo.Items.Count = 0 Then
                    cbbExCard_SCardNo.Text = ""
                Else
                    cbbExCard_SCardNo.SelectedIndex = 0
                End If
                If cbbExCard_ECardNo.Items.Count = 0 Then
                    cbbExCard_ECardNo.Text = ""
                Else
                    cbbExCard_ECardNo.SelectedIndex = 0
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Errors, "frmExcludeCard - AddRangeCard : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

#End Region

#Region "Insert/Save/Del excluded card"
    ''' <summary>
    ''' Inserts one tag and card pair, guarded by a COUNT check so an existing pair is not added
    ''' twice. The VALUES list is positional, so the table's columns must be tag then card.
    ''' </summary>
    Private Sub InsertExCard(ByVal strCardNo As String)
        Dim DB As New clsDB.clsDatabase
        DB.DBServer = DBPath
        Dim strSQL As String
        Dim GroupTag As String = Trim(txtExCard_GrpTag.Text)
        Try
            strSQL = "IF (SELECT COUNT(*) FROM AntiPassback_ExcludeCard WHERE AntiPassbackTag = '" & SqlText(Trim(GroupTag)) & "' AND CardNo = '" & SqlText(Trim(strCardNo)) & "') = 0 BEGIN INSERT INTO AntiPassback_ExcludeCard VALUES ('" & SqlText(Trim(GroupTag)) & "', '" & SqlText(Trim(strCardNo)) & "') END"
            If Not DB.ExecuteSQLCommand(strSQL) Then
                MsgBox("Unable to save excluded card info to database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ErrorLevel.Errors, "frmExcludeCard - SaveExCard : Failed to save info to AntiPassback_ExcludeCard table <" & strSQL & ">")
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Errors, "frmExcludeCard - SaveExCard : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes every grid row for the group. In "E" mode the group's rows are deleted again before
    ''' the inserts; in "N" mode the COUNT guard in InsertExCard skips cards already stored. Each
    ''' mode writes one audit row, and any other mode writes nothing.
    ''' </summary>
    Private Sub SaveExCard()
        Dim tRow, eRow As Integer
        Select Case CurMode
            Case "N"

                For tRow = 0 To dgvExCard_Info.RowCount - 1
                    InsertExCard(dgvExCard_Info.Rows(tRow).Cells(0).Value)

                Next tRow
                AuditTrail("Insert AntiPassback excluded card for group <" & txtExCard_GrpTag.Text & ">", "GAPB - Excluded Card", "Save Excluded Card")


            Case "E"
                DeleteExCard()
                For eRow = 0 To dgvExCard_Info.RowCount - 1
                    InsertExCard(dgvExCard_Info.Rows(eRow).Cells(0).Value)
                Next eRow
                AuditTrail("Update AntiPassback exluded card for group <" & txtExCard_GrpTag.Text & ">", "GAPB - Excluded Card", "Update Excluded Card")
        End Select
    End Sub

    ''' <summary>
    ''' Deletes all of the group's rows, taking the tag from the text box rather than from GrpTag.
    ''' </summary>
    Private Sub DeleteExCard()
        Dim DB As New clsDB.clsDatabase
        DB.DBServer = DBPath
        Dim strSQL As String
        Dim GroupTag As String = Trim(txtExCard_GrpTag.Text)
        Try
            strSQL = "DELETE FROM AntiPassback_ExcludeCard WHERE AntiPassbackTag = '" & SqlText(GroupTag) & "'"
            If Not DB.ExecuteSQLCommand(strSQL) Then
                MsgBox("Unable to delete excluded card info to database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ErrorLevel.Errors, "frmExcludeCard - DeleteExCard : Failed to delete info from AntiPassback_ExcludeCard table <" & strSQL & ">")
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Errors, "frmExcludeCard - DeleteExCard : " & ex.Message)
        End Try
    End Sub
#End Region

#Region "Add Audit Trail"
    ''' <summary>
    ''' Writes one audit row holding the date as yyyyMMdd, the time as HHmmss (14:05:09 becomes
    ''' 140509), the user, the description, the machine name, the form label and the action. The
    ''' values are positional, so their order must follow the table's columns.
    ''' </summary>
    Private Sub AuditTrail(ByVal Data As String, ByVal Form As String, ByVal Action As String)
        Dim ComputerName As String = My.Computer.Name
        Dim strSQL As String = "INSERT INTO AuditTrail VALUES ('" & Date.Now.ToString("yyyyMMdd") & "', '" & Date.Now.ToString("HHmmss") & "', '" & SqlText(User) & "', '" & SqlText(Data) & "','" & ComputerName & "','" & Form & "','" & Action & "')"
        Dim Db As New clsDB.clsDatabase
        Db.DBServer = DBPath
        Try
            If Not Db.ExecuteSQLCommand(strSQL) Then
                MsgBox("Unable to insert data into Audit Trail", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ErrorLevel.Errors, "frmMain - AuditTrail : Failed to insert info to AuditTrail table <" & strSQL & ">")
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Errors, "frmMain - AuditTrail : " & ex.Message)
        Finally
            Db.Close()
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Builds an exact, trimmed match on card number, name or staff number from the checked radio
    ''' button and reloads the grid with it. Because PopulateExCardDGV rebuilds the autocomplete
    ''' arrays, they then hold only the matching rows.
    ''' </summary>
    Private Sub SearchCondition()
        Dim strcondition As String = Nothing
        If rbtnSrchCardNo_Cards.Checked Then
            strcondition = " AND AntiPassback_ExcludeCard.CardNo = '" & SqlText(Trim(txtSrch_Cards.Text)) & "'"
        ElseIf rbtnSrchName_Cards.Checked Then
            strcondition = " AND Personnel.Name = '" & SqlText(Trim(txtSrch_Cards.Text)) & "'"
        ElseIf rbtnStfNo_Cards.Checked Then
            strcondition = " AND Personnel.StaffNo = '" & SqlText(Trim(txtSrch_Cards.Text)) & "'"
        End If
        PopulateExCardDGV(strcondition)
        PnlSearch_Cards.Visible = False
        ' An empty result leaves the grid empty until Refresh or the search Cancel button reloads
        ' it.
        If dgvExCard_Info.RowCount <= 0 Then
            MsgBox("The sepecified anti passback excluded card cannot be found.", MsgBoxStyle.Critical, FrmTitle)
        End If
    End Sub

#Region "Retrieve Ctrl Type"
    ''' <summary>
    ''' Looks up the controller type of the reader used as the group's Door01 and maps its code:
    ''' "03", "06" and "09" give "CP", "01", "02", "05" and "08" give "Door", and anything else
    ''' gives Nothing. Only the first returned row is read.
    ''' </summary>
    Private Function RetrieveCtrlType(ByVal GrpTag As String) As String
        Dim StrSQL As String
        Dim DB As New clsDB.clsDatabase
        Dim DTb As New ArrayList
        Dim DR() As String
        Dim aType As String = Nothing

        StrSQL = "SELECT Reader.ControllerType FROM Reader INNER JOIN AntiPassback ON Reader.UnitNo = AntiPassback.Door01 " & QueryCtrlType_MF & " AND AntiPassback.AntiPassbackTag = '" & SqlText(Trim(GrpTag)) & "'"

        DB.DBServer = DBPath
        Try
            If Not DB.ExecuteSQLQuery(StrSQL, DTb) Then
                MsgBox("Unable to retrieve controller type from the database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ErrorLevel.Errors, "frmExcludeCard - RetrieveCtrlType : Failed to retrieve controller type from reader table <" & StrSQL & ">")
            End If
            If DTb.Count > 0 Then
                DR = Split(DTb(0), "|")
                If Trim(DR(0)) = "03" Or Trim(DR(0)) = "06" Or Trim(DR(0)) = "09" Then
                    aType = "CP"
                ElseIf Trim(DR(0)) = "01" Or Trim(DR(0)) = "02" Or Trim(DR(0)) = "05" Or Trim(DR(0)) = "08" Then
                    aType = "Door"
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Errors, "frmExcludeCard - RetrieveCtrlType : " & ex.Message)
        Finally
            DB.Close()
        End Try
        Return aType
    End Function
#End Region

    ''' <summary>
    ''' Doubles each single quote so a value can sit inside a quoted SQL literal, turning a'b into
    ''' a''b; Nothing is returned as Nothing.
    ''' </summary>
    Private Function SqlText(ByVal Value As String) As String
        If Value Is Nothing Then Return Nothing
        Return Value.Replace("'", "''")
    End Function

End Class
