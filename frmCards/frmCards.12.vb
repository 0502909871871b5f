' Event handlers and helpers for the cards form: a shared search panel that filters either the
' card grid or the personnel grid, card-grid category filters, reading a MyKad into the personnel
' fields, lift-access lookups, guarded deletes for departments, positions and personnel, and the
' IMXcess card toggles. The fields SearchTab and IsSearchMode tie these together. The search
' toolbar sets them before OK is pressed, and Refresh, Cancel and RefreshCardGrid read them to
' decide which grid to reload and with what filter. Database work goes through clsDB.clsDatabase
' against DBPath. Each result row arrives as one pipe-delimited string that is split to read its
' columns, and SQL is built by concatenation with single quotes doubled.
Imports System.Data.OleDb
Imports LORVARENHotelAccessV2.Db_Class
Imports clsLogs.clsLogs
Imports LORVARENHotelAccessV2.LORVARENSecureClientConfig
Imports LORVARENHotelAccessV2.frmMyKad
Imports System.IO.Ports.SerialPort
Imports System.Globalization
Imports LORVARENHotelAccessV2.IMXcess
Imports ITGSW01CliConfig.Db_Class_SC

Partial Public Class frmCards
    Inherits System.Windows.Forms.Form

    Private Sub btnSrchOK_Cards_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSrchOK_Cards.Click
        Try

            ' At least one search-type option must be chosen, because the clause builders return
            ' Nothing when none matches.
            If rbtnSrchName_Cards.Checked = False And rbtnSrchCardNo_Cards.Checked = False And rbtnStfNo_Cards.Checked = False And rbtnSrchDept_Cards.Checked = False Then
                MsgBox("Please select the search type.", MsgBoxStyle.Critical, FrmTitle)
                Exit Sub
            End If

            ' SearchTab was set by the toolbar button that opened the panel, so the same panel and
            ' text box serve both grids.
            If SearchTab = "Cards" Then
                ' Card searches always exclude TMP cards; StartSearch supplies an AND clause that
                ' is appended after that base condition.
                PopulateCardGrid("WHERE NOT (CardType = 'TMP') " & StartSearch(txtSrch_Cards.Text.Trim))
                ' On no match the panel stays open with the text selected so the user can retype,
                ' and Refresh stays hidden because the grid is in its searched state.
                If dgvCards_CardInfo.RowCount = 0 Then
                    MsgBox("Unable to found the data.", MsgBoxStyle.Information, FrmTitle)
                    btn_Refresh.Visible = False
                    txtSrch_Cards.Focus()
                    txtSrch_Cards.SelectAll()
                    Exit Sub
                End If

                ' The old detail fields are cleared before the first matching row is loaded, so no
                ' values from the previous selection are left behind.
                ClearData()

                If dgvCards_CardInfo.RowCount > 0 Then
                    ' Cell 0 of the current row is passed as the card key to LoadCardsInfo.
                    LoadCardsInfo(dgvCards_CardInfo.CurrentRow.Cells(0).Value)
                End If
            ElseIf SearchTab = "Personnel" Then
                ' The personnel clause is placed straight after WHERE, so StartPersonnelSearch
                ' returns a condition with no leading AND.
                PopulatePersonnelGrid("WHERE " & StartPersonnelSearch(txtSrch_Cards.Text.Trim))

                If dgvPersonnel_Info.RowCount = 0 Then
                    MsgBox("Unable to found the data.", MsgBoxStyle.Information, FrmTitle)
                    btn_Refresh.Visible = False
                    txtSrch_Cards.Focus()
                    txtSrch_Cards.SelectAll()
                    Exit Sub
                End If

                ClearData()

                If dgvPersonnel_Info.RowCount > 0 Then
                    LoadPersonnelInformation()
                End If

            End If

            ' Only a successful search reaches this point, and it exposes Refresh so the user can
            ' return to the unfiltered grid.
            btn_Refresh.Visible = True
            PnlSearch_Cards.Visible = False
        Catch ex As Exception
            LOG.WriteErrLog(LogType.ErrorLog, "frmCards  - btnSrchOK_Cards_Click : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Cancelling leaves search mode and reloads the unfiltered grid of whichever tab is selected:
    ''' index 0 for cards and index 1 for personnel.
    ''' </summary>
    Private Sub btnSrchCanc_Cards_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSrchCanc_Cards.Click
        txtSrch_Cards.Text = Nothing
        PnlSearch_Cards.Visible = False
        btn_Refresh.Visible = False
        If tcCards.SelectedIndex = 0 Then
            PopulateCardGrid(Nothing)
        ElseIf tcCards.SelectedIndex = 1 Then
            PopulatePersonnelGrid(Nothing)
        End If
        IsSearchMode = False
    End Sub

    ''' <summary>
    ''' Builds the extra condition for card searches; single quotes are doubled so the text stays
    ''' inside the SQL literal (a'b becomes a''b). It returns Nothing when no card, name or staff
    ''' option is checked.
    ''' </summary>
    Private Function StartSearch(ByVal SearchText As String) As String
        StartSearch = Nothing
        If rbtnSrchCardNo_Cards.Checked = True Then
            StartSearch = " AND Cards.CardNo = '" & Replace(SearchText, "'", "''") & "' "
        ElseIf rbtnSrchName_Cards.Checked = True Then
            StartSearch = " AND Personnel.Name = '" & Replace(SearchText, "'", "''") & "' "
        ElseIf rbtnStfNo_Cards.Checked = True Then
            StartSearch = " AND  Personnel.StaffNo = '" & Replace(SearchText, "'", "''") & "' "
        End If
    End Function

    Private Sub txtSrch_Cards_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSrch_Cards.KeyDown

        ' Enter only moves focus to the OK button; the search itself runs when that button is
        ' clicked.
        If e.KeyCode = Keys.Enter Then
            btnSrchOK_Cards.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Leaves search mode and reloads the grid that the last search targeted, then hides itself
    ''' until the next successful search.
    ''' </summary>
    Private Sub btn_Refresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Refresh.Click
        IsSearchMode = False
        If SearchTab = "Cards" Then
            PopulateCardGrid(Nothing)
        ElseIf SearchTab = "Personnel" Then
            PopulatePersonnelGrid(Nothing)
        End If
        btn_Refresh.Visible = False
    End Sub

    ''' <summary>
    ''' Reads a MyKad and copies name, IC number, date of birth, address and photo into the
    ''' personnel fields. Any exception, including a reply with fewer fields than expected, is
    ''' logged and leaves the remaining fields untouched.
    ''' </summary>
    Private Sub LoadMyKadInfo()
        Try
            Dim MyCard As New frmMyKad.GetMyKadInfo
            Dim Info As String
            Dim gotMyKadInfo() As String
            Dim sDate As String
            Dim DTF As DateTimeFormatInfo
            Dim Dob As String

            ' GetInfo is given a fixed string; when it returns False the user is warned and no
            ' field is changed.
            If Not MyCard.GetInfo("FT SCR2000 0") Then
                MsgBox("Unabled to get the data from MyKad! Please check the MyKad device.", MsgBoxStyle.Critical, FrmTitle)
                Exit Sub
            End If

            Info = MyCard.MyKadInfo
            ' The reply is one pipe-delimited string; field 0 is the name, 1 the IC number, 3 the
            ' date of birth and 10 the address.
            gotMyKadInfo = Split(Info, "|")

            txtPersonnel_StfName.Text = gotMyKadInfo(0).Trim

            DTF = New CultureInfo("en-US").DateTimeFormat
            ' The date field is cut by fixed positions: characters 1-4, 6-7 and 9-10 are rejoined
            ' in reverse order with slashes, then converted using the en-US date format.
            sDate = Mid(gotMyKadInfo(3), 9, 2) & "/" & Mid(gotMyKadInfo(3), 6, 2) & "/" & Mid(gotMyKadInfo(3), 1, 4)
            Dob = Convert.ToDateTime(sDate, DTF)
            dtpPersonnel_DOB.Value = Dob

            txtPersonnel_StfAdd.Text = gotMyKadInfo(10).Trim
            txtPersonnel_StfICNo.Text = gotMyKadInfo(1).Trim
            picboxPersonnel_StfPhoto.Image = MyCard.GetPhoto

        Catch ex As Exception
            Dim LOG As New clsLogs.clsLogs
            LOG.WriteErrLog(LogType.ErrorLog, "frmCards  - LoadMyKadInfo : " & ex.Message)
        End Try

    End Sub

    Private Sub btnMyKadInfo_Cards_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPersonnel_GetMyKad.Click
        pnlPersonnel_Progress.Visible = True
        pnlPersonnel_Progress.BringToFront()
        ' DoEvents lets the progress panel paint before the card read blocks the UI thread.
        Application.DoEvents()
        LoadMyKadInfo()
        pnlPersonnel_Progress.Visible = False
    End Sub

    Private Sub cboCards_CardType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCards_CardType.SelectedIndexChanged
        Try
            ' CardTypeColorList is indexed in step with the combo items and each entry is read as
            ' a colour name; any failure, such as an index with no entry, is only logged.
            PnlTrans_Col.BackColor = Color.FromName(CardTypeColorList(cboCards_CardType.SelectedIndex))
        Catch ex As Exception
            LOG.WriteErrLog(LogType.ErrorLog, "frmCards - cboCards_CardType_SelectedIndexChanged() : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves four grids and dispatches on the sender's Name, putting the matching
    ''' section into edit mode "E".
    ''' </summary>
    Private Sub dgv_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCards_CardInfo.CellDoubleClick, dgvPersonnel_Info.CellDoubleClick, dgvDept_Info.CellDoubleClick, dgvPost.CellDoubleClick
        Select Case sender.Name
            Case dgvCards_CardInfo.Name
                ' The door and lift access text shown before editing is kept in PrevCardAcc and
                ' prevFloorSelect.
                PrevCardAcc = txtCards_DoorAcc.Text
                prevFloorSelect = txtCards_LiftAcc.Text
                SetControl_Card("E"c)
            Case dgvPersonnel_Info.Name
                SetPersonnelControl("E"c)
            Case dgvDept_Info.Name
                SetDepartmentControl("E"c)
            Case dgvPost.Name
                SetPositionControl("E"c)
        End Select
    End Sub 'dgv_CellDoubleClick

    ''' <summary>
    ''' Reads Start_Date for the card and shows it in the start-date picker; if no row matches, the
    ''' picker keeps its value.
    ''' </summary>
    Private Sub GetJoinedDate(ByVal CardNo As String)
        Dim Info As String
        Dim DB As New clsDB.clsDatabase
        DB.DBServer = DBPath
        Dim ArrList = New ArrayList

        Try
            Info = "SELECT Start_Date FROM Cards WHERE CardNo = '" & Replace(CardNo.Trim, "'", "''") & "'"
            Dim DTF As DateTimeFormatInfo
            Dim sDate As String
            Dim gotData() As String
            Dim sCardDate As String

            DTF = New CultureInfo("en-US").DateTimeFormat

            If Not DB.ExecuteSQLQuery(Info, ArrList) Then
                MsgBox("The joined date cannot be retrieved.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(LogType.ErrorLog, "frmCards - GetJoinedDate : Failed to retrieve info from Cards table <" & Info & ">")
                Exit Sub
            Else
                If ArrList.Count > 0 Then
                    gotData = Split(ArrList(0), "|")
                    sCardDate = gotData(0)
                    ' The stored value is read with the year in characters 1-4, the month in 5-6
                    ' and the day in 7-8, and rebuilt as month/day/year, which the en-US format
                    ' parses.
                    sDate = Mid(sCardDate, 5, 2) & "/" & Mid(sCardDate, 7, 2) & "/" & Mid(sCardDate, 1, 4)
                    dtpCards_StDate.Value = Convert.ToDateTime(sDate, DTF)
                End If
            End If

        Catch ex As Exception
            LOG.WriteErrLog(LogType.ErrorLog, "frmCards  - GetJoinedDate : " & ex.Message)
        Finally
            ' The connection is closed on every path, including the early exit after a failed
            ' query.
            DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Prepares the shared search panel for personnel: card number cannot apply, so it is hidden,
    ''' name becomes the default, and the department option is shown and moved into the freed slot.
    ''' </summary>
    Private Sub tsbtnPersonnel_Search_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnPersonnel_Search.Click
        rbtnSrchCardNo_Cards.Visible = False
        rbtnSrchName_Cards.Checked = True
        rbtnSrchDept_Cards.Visible = True
        rbtnSrchDept_Cards.Location = New Point(9, 45)
        PnlSearch_Cards.Visible = True
        btn_Refresh.Visible = False
        PnlSearch_Cards.BringToFront()
        IsSearchMode = True
        SearchTab = "Personnel"
    End Sub

    Private Function StartPersonnelSearch(ByVal SearchText As String) As String

        StartPersonnelSearch = Nothing
        If rbtnSrchName_Cards.Checked = True Then
            StartPersonnelSearch = " Personnel.Name = '" & Replace(SearchText, "'", "''") & "' "
        ElseIf rbtnStfNo_Cards.Checked = True Then
            StartPersonnelSearch = " Personnel.StaffNo = '" & Replace(SearchText, "'", "''") & "' "
        ElseIf rbtnSrchDept_Cards.CanFocus = True Then
            StartPersonnelSearch = " Department.DeptDesc = '" & Replace(SearchText, "'", "''") & "' "
        End If

    End Function

    ''' <summary>
    ''' Returns True when at least one Reader row with this tag also meets the QueryCtrlType_MF and
    ''' QueryCtrlType_L conditions. A failed query returns False, and an exception falls through to
    ''' the function's default result of False.
    ''' </summary>
    Private Function IsLift(ByVal sReaderTag As String) As Boolean
        Dim Info As String
        Info = "SELECT ControllerType FROM Reader " & QueryCtrlType_MF & " AND ReaderTag = '" & Replace(sReaderTag, "'", "''") & "' AND " & QueryCtrlType_L

        Dim arrSendList As ArrayList
        arrSendList = New ArrayList

        Dim DB As New clsDB.clsDatabase
        DB.DBServer = DBPath

        Try
            If Not DB.ExecuteSQLQuery(Info, arrSendList) Then
                MsgBox("Unable to retrieve controller type from database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(LogType.ErrorLog, "frmCards - IsLift : Failed to retrieve info from Reader table <" & Info & ">")
                Return False 'Control Exit: Could not retrieve record from table
            End If

            If arrSendList.Count > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            LOG.WriteErrLog(LogType.ErrorLog, "frmCards - IsLift : " & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Two-step lookup: the card's lift access tag from GetLiftAcc plus the reader tag select a
    ''' LiftZoneSetNo, which is returned as two digits. A failed query or an exception gives "", and
    ''' no matching row gives "00".
    ''' </summary>
    Private Function GetLiftzoneNo(ByVal CardNo As String, ByVal ReaderTag As String) As String
        Dim LiftAcc As String = GetLiftAcc(CardNo)
        Dim Info As String = "SELECT LiftZoneSetNo FROM LiftAccessibility WHERE LiftAccTag = '" & Replace(LiftAcc, "'", "''") & "' AND LiftTag = '" & Replace(ReaderTag, "'", "''") & "'"
        Dim arrList As New ArrayList
        Dim LiftzoneNo As String = ""

        Dim DB As New clsDB.clsDatabase
        DB.DBServer = DBPath

        Try
            If Not DB.ExecuteSQLQuery(Info, arrList) Then
                MsgBox("Unable to retrieve lift zone set no from database", MsgBoxStyle.Exclamation, FrmTitle)
                Return LiftzoneNo
            End If

            If arrList.Count > 0 Then
                Dim gotInfo() As String
                gotInfo = Split(arrList(0), "|")
                ' "{0:00}" pads to at least two digits: 3 becomes "03", and 12 stays "12".
                LiftzoneNo = String.Format("{0:00}", CInt(gotInfo(0)))
            Else
                LiftzoneNo = "00"
            End If

            Return LiftzoneNo

        Catch ex As Exception
            LOG.WriteErrLog(LogType.ErrorLog, "frmDownloadCard - GetLiftzoneNo : " & ex.Message)
            Return LiftzoneNo
        Finally
            DB.Close()
        End Try
    End Function

    ''' <summary>
    ''' Returns the card's LiftAccTag from the first row, or "" when the query fails, no row exists
    ''' (after a message), or an exception is logged. GetLiftzoneNo then uses that value in its own
    ''' query.
    ''' </summary>
    Private Function GetLiftAcc(ByVal CardNo As String)
        Dim Info As String = "SELECT LiftAccTag FROM Cards WHERE CardNo = '" & Replace(CardNo, "'", "''") & "'"
        Dim arrInfo As New ArrayList
        Dim LiftAccTag As String = ""
        Dim gotInfo() As String

        Dim DB As New clsDB.clsDatabase
        DB.DBServer = DBPath

        Try
            If Not DB.ExecuteSQLQuery(Info, arrInfo) Then
                MsgBox("Unable to retrieve lift accessibility tag from the database", MsgBoxStyle.Exclamation, FrmTitle)
                Return LiftAccTag
            End If

            If arrInfo.Count > 0 Then
                gotInfo = Split(arrInfo(0), "|")
                LiftAccTag = gotInfo(0)
            Else
                MsgBox("No lift accessibility is found in the database", MsgBoxStyle.Exclamation, FrmTitle)
            End If

            Return LiftAccTag

        Catch ex As Exception
            LOG.WriteErrLog(LogType.ErrorLog, "frmDownloadCard - GetLiftAcc : " & ex.Message)
            Return LiftAccTag
        Finally
            DB.Close()
        End Try
    End Function

    Private Sub EnableMyKadBtn()
        Dim LORVARENSecCli As New LORVARENSecureClientConfig
        Dim LORVARENClientParam As LORVARENSecureClientConfig.LORVARENCliParam

        LORVARENClientParam = LORVARENSecCli.LoadConfigParam(Application.StartupPath)
        ' -1 is the integer value of a Visual Basic True, so only a setting stored that way shows
        ' the MyKad search button.
        If LORVARENClientParam.EnableMyCardReader = -1 Then
            tsbtnPersonnel_SrchMyKad.Visible = True
        Else
            tsbtnPersonnel_SrchMyKad.Visible = False
        End If
    End Sub

    Private Sub dtpCards_ExpDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpCards_ExpDate.ValueChanged
        ' In edit or new mode an expiry before today is pushed to tomorrow. Setting Value raises
        ' this event again, but the new date passes the check, so it does not loop.
        If fCurrentCardMode = "E" Or fCurrentCardMode = "N" Then
            Dim DateOnly As Date = Now.Date
            If DateOnly > dtpCards_ExpDate.Value Then
                dtpCards_ExpDate.Value = DateOnly.AddDays(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Maps schedule numbers 1 to 10 to "Schedule A" to "Schedule J"; any other number returns
    ''' Nothing.
    ''' </summary>
    Private Function WorkScheduleTag(ByVal WorkSchedule As Integer) As String
        WorkScheduleTag = Nothing
        Select Case WorkSchedule
            Case 1
                WorkScheduleTag = "Schedule A"
            Case 2
                WorkScheduleTag = "Schedule B"
            Case 3
                WorkScheduleTag = "Schedule C"
            Case 4
                WorkScheduleTag = "Schedule D"
            Case 5
                WorkScheduleTag = "Schedule E"
            Case 6
                WorkScheduleTag = "Schedule F"
            Case 7
                WorkScheduleTag = "Schedule G"
            Case 8
                WorkScheduleTag = "Schedule H"
            Case 9
                WorkScheduleTag = "Schedule I"
            Case 10
                WorkScheduleTag = "Schedule J"
        End Select
    End Function

    ''' <summary>
    ''' Left-pads User with spaces. The loop runs from 0 to MaxLength inclusive, so a 5-character
    ''' user gets 20 spaces and a 25-character result. A user longer than 24 gives a negative bound,
    ''' so the loop never runs and User comes back unchanged.
    ''' </summary>
    Private Function GenerateUserCmdData() As String
        Dim AddSpace As String = ""
        Dim MaxLength As Integer = 24 - (User.Length)

        For i As Integer = 0 To MaxLength
            AddSpace += " "
        Next

        GenerateUserCmdData = AddSpace & User
    End Function

    Private Sub cboCards_ShowAs_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCards_ShowAs.SelectedIndexChanged
        ' Each category applies the same filter three ways: a WHERE or JOIN fragment for the grid
        ' and TotalCards, and an AND fragment for CountUploadedCard.
        If cboCards_ShowAs.SelectedItem = "Show All Cards" Then
            PopulateCardGrid(Nothing)
            CountUploadedCard(Nothing)
            TotalCards(Nothing)
        ElseIf cboCards_ShowAs.SelectedItem = "Show User Cards" Then
            PopulateCardGrid("WHERE (CardType = 'USR') ")
            CountUploadedCard(" AND (CardType = 'USR') ")
            TotalCards("WHERE (CardType = 'USR') ")
        ElseIf cboCards_ShowAs.SelectedItem = "Show Temp. Cards" Then
            PopulateCardGrid("WHERE (CardType = 'TMP') ")
            CountUploadedCard(" AND (CardType = 'TMP') ")
            TotalCards("WHERE (CardType = 'TMP') ")
        ElseIf cboCards_ShowAs.SelectedItem = "Show IMXcess Cards" And arrModule.IndexOf("IMXcess") >= 0 Then
            PopulateCardGrid(" INNER JOIN IMX_CardSerial ON Cards.CardNo = IMX_CardSerial.CardNo ")
            IMXtotalCards()
        ElseIf cboCards_ShowAs.SelectedItem = "Show IMXcess Management Cards" And arrModule.IndexOf("IMXcess") >= 0 Then
            PopulateCardGrid(" WHERE (Cards.IMX_Mgmt = '1') ")
            CountUploadedCard(" AND IMX_MGMT = '1'")
            TotalCards(" WHERE IMX_Mgmt ='1'")
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the category list, adding the IMXcess entries only when that module is present, and
    ''' shows or hides the IMX checkbox to match.
    ''' </summary>
    Private Sub ShowCardGridCategory()
        cboCards_ShowAs.Items.Clear()
        cboCards_ShowAs.Items.Add("Show All Cards")
        cboCards_ShowAs.Items.Add("Show User Cards")
        cboCards_ShowAs.Items.Add("Show Temp. Cards")

        If arrModule.IndexOf("IMXcess") >= 0 Then
            chkCards_IMX.Visible = True
            cboCards_ShowAs.Items.Add("Show IMXcess Cards")
            cboCards_ShowAs.Items.Add("Show IMXcess Management Cards")
        Else
            chkCards_IMX.Visible = False
        End If

        ' Clearing the items leaves no selection, so selecting index 0 raises SelectedIndexChanged
        ' and loads the "Show All Cards" view.
        cboCards_ShowAs.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Empties the card detail fields and unticks both checkboxes; unticking chkCards_IMX raises
    ''' its CheckedChanged handler, which hides the floor-selection controls.
    ''' </summary>
    Private Sub ClearData()
        txtCards_CardNo.Text = ""
        txtCards_StfNo.Text = ""
        txtCards_PIN.Text = ""
        txtCards_DoorAcc.Text = ""
        txtCards_LiftAcc.Text = ""
        cboCards_CardType.Text = ""
        txtCards_Dept.Text = ""
        txtCards_Post.Text = ""
        txtCards_Name.Text = ""
        txtCards_FlrSelTag.Text = ""
        chkCards_CPAccess.Checked = False
        chkCards_IMX.Checked = False
    End Sub

    ''' <summary>
    ''' Reloads only the grid, not the counters. Outside search mode it reapplies the current
    ''' category's filter; in search mode it reruns the card search with the current text and
    ''' options.
    ''' </summary>
    Private Sub RefreshCardGrid()
        If Not IsSearchMode Then
            If cboCards_ShowAs.SelectedItem = "Show User Cards" Then
                PopulateCardGrid("WHERE (CardType = 'USR') ")
            ElseIf cboCards_ShowAs.SelectedItem = "Show Temp. Cards" Then
                PopulateCardGrid(" WHERE (CardType = 'TMP') ")
            ElseIf cboCards_ShowAs.SelectedItem = "Show IMXcess Cards" Then
                PopulateCardGrid(" INNER JOIN IMX_CardSerial ON Cards.CardNo = IMX_CardSerial.CardNo ")
            ElseIf cboCards_ShowAs.SelectedItem = "Show IMXcess Management Cards" Then
                PopulateCardGrid(" WHERE (IMX_Mgmt = '1') ")
            Else
                PopulateCardGrid(Nothing)
            End If

        Else
            PopulateCardGrid("WHERE NOT (CardType = 'TMP') " & StartSearch(txtSrch_Cards.Text.Trim))
        End If
    End Sub

    ''' <summary>
    ''' The department is checked for use only after the user confirms. On success the delete is
    ''' audited before SetDepartmentControl("D") updates the section.
    ''' </summary>
    Private Sub DeleteDeptInfo()
        Dim DB As New clsDB.clsDatabase
        DB.DBServer = DBPath
        Try
            If txtDept_DeptID.Text = "" Then
                MsgBox("Please select the Department Tag to delete.")
                Exit Sub
            End If

            ' The tag text is placed in the message as it stands and quote-escaped only in the
            ' SQL.
            If MsgBox("Confirm delete " & txtDept_DeptID.Text & " from database?", MsgBoxStyle.YesNo, "Confirm delete") = MsgBoxResult.Yes Then

                If IsDeptUsed(txtDept_DeptID.Text) Then
                    MsgBox("The selected department is being used. Delete cannot proceed.", MsgBoxStyle.Exclamation, FrmTitle)
                    Exit Sub
                End If

                Dim Info As String

                Info = "DELETE FROM Department WHERE DeptTag = '" & Replace(txtDept_DeptID.Text, "'", "''") & "'"
                If Not DB.ExecuteSQLCommand(Info) Then
                    MsgBox("Unable to delete " & txtDept_DeptID.Text & "from database", MsgBoxStyle.Exclamation, FrmTitle)
                    LOG.WriteErrLog(LogType.ErrorLog, "frmCards - DeleteDeptInfo : Failed to delete info from Department table <" & Info & ">")
                    Exit Sub
                End If

                AuditTrail(AT.OtherFunc, ATOther.delete_, txtDept_DeptID.Text)
                SetDepartmentControl("D"c)
            End If

        Catch ex As Exception
            LOG.WriteErrLog(LogType.ErrorLog, "frmCards -  tsbtnDepartment_Del_Click : " & ex.Message)
        Finally
            DB.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Same confirm-then-check-use flow as the department delete. The removal itself and anything
    ''' that follows it happen inside DeletePosition.
    ''' </summary>
    Private Sub DeletePostInfo()
        Try
            If txtPost_PostID.Text = "" Then
                MsgBox("Please select a position.")
                Exit Sub
            End If

            If MsgBox("Confirm delete " & txtPost_PostID.Text & " from database?", MsgBoxStyle.YesNo, "Confirm delete") = MsgBoxResult.Yes Then

                If IsPositionUsed(txtPost_PostID.Text) Then
                    MsgBox("The selected position is being used. Delete cannot be proceeded.", MsgBoxStyle.Exclamation, FrmTitle)
                    Exit Sub
                End If

                DeletePosition(txtPost_PostID.Text)
            End If

        Catch ex As Exception
            LOG.WriteErrLog(LogType.ErrorLog, "frmCards - tsbtnPosition_Del_Click(): " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the department and position deletes, use is checked before asking for confirmation.
    ''' The grid is reloaded even when the user answers No.
    ''' </summary>
    Private Sub DeletePersonnelInfo()

        Try
            If dgvPersonnel_Info.RowCount > 0 Then

                If IsPersonnelUsed(txtPersonnel_StfNo.Text) Then
                    MsgBox("The selected Personnel Info is being used. Delete cannot proceed")
                    Exit Sub
                End If

                If MsgBox("Delete " & txtPersonnel_StfName.Text & " from the database?", MsgBoxStyle.YesNo, "Delete Personnel") = MsgBoxResult.Yes Then
                    DeletePersonnelInformation()
                End If

                PopulatePersonnelGrid(Nothing)
            Else
                MsgBox("No personnel(s) is available for deletion.", MsgBoxStyle.OkOnly, FrmTitle)
            End If

        Catch ex As Exception
            LOG.WriteErrLog(LogType.ErrorLog, "frmCards - tsbtnPersonnel_StfDel_Click : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the IMXcess module as a modal dialog with the database path and current user. A form
    ''' shown with ShowDialog is not disposed when it closes, so Dispose is called here.
    ''' </summary>
    Private Sub tsbtnCard_IssueCard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnCard_IssueCard.Click
        Dim CardISS As New IMXcessModule.fIMXcessModule
        CardISS.DBPath = DBPath
        CardISS.CurrentLoginUser = User
        CardISS.ShowDialog(Me)
        CardISS.Dispose()
    End Sub

    Private Sub chkCards_IMX_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCards_IMX.CheckedChanged
        ' The floor-selection label, text box and button are shown only while the IMX box is
        ' ticked.
        lblCards_FlrSelTag.Visible = chkCards_IMX.Checked
        txtCards_FlrSelTag.Visible = chkCards_IMX.Checked
        btnCards_FlrSelTag.Visible = chkCards_IMX.Checked

        If arrModule.IndexOf("IMXcess") >= 0 Then
            ' With the module present, ticking the box on an empty tag fills in the default
            ' "NoFloors".
            If chkCards_IMX.Checked = True And txtCards_FlrSelTag.Text = "" Then
                txtCards_FlrSelTag.Text = "NoFloors"
            End If
        End If
    End Sub

    ''' <summary>
    ''' The issue-card button follows whether the IMXcess module is listed in arrModule.
    ''' </summary>
    Private Sub CardS_Upload_Remove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CardS_Upload_Remove.Click
        If arrModule.IndexOf("IMXcess") >= 0 Then
            tsbtnCard_IssueCard.Enabled = True
        Else
            tsbtnCard_IssueCard.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Click is raised by user action, unlike CheckedChanged, which also fires when code sets
    ''' Checked, as ClearData does. So ProcessIMXCard and the management checkbox change only on a
    ''' user toggle, and unticking also clears the management flag.
    ''' </summary>
    Private Sub chkCards_IMX_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCards_IMX.Click
        ProcessIMXCard()
        If chkCards_IMX.Checked Then
            ChkCard_IMXcessMgmt.Visible = True
        Else
            ChkCard_IMXcessMgmt.Checked = False
            ChkCard_IMXcessMgmt.Visible = False
        End If
    End Sub

End Class
