' Handles the car park form's incomplete-record report filters, its card search panel and a few
' input guards. The report filters keep paired From/To date pickers and From/To combo boxes
' consistent, and CreateCP_IncompProcData turns their values into the SQL stored in QueryString.
' The staff and card number loaders fill both combos of each pair from the same DISTINCT, sorted
' query, so combo index order matches value order. For a search, BtnSearch_CarPark_Click checks
' the box, SearchType builds a WHERE clause for PopulateDataGrid, and the radio handler sets the
' label, match options and autocomplete list used by that search.
Imports ZENDADOR.Support
Imports ZENDADOR.Defaults
Imports ZENDADOR.ReadersWriters
Imports System.ComponentModel.Design
Imports System.Drawing.Printing

Partial Public Class fCPark
    Inherits Form

#Region "Sort Report Options"

    ''' <summary>
    ''' Keeps both pickers in one month and year with From day not after To day. Setting one picker
    ''' raises this handler again for the other picker, and that second pass finds the pair
    ''' consistent and changes nothing. The en-US format info makes the built "M/d/yyyy" strings
    ''' parse the same on any machine culture.
    ''' </summary>
    Private Sub Sorting_Options_Protection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpCP_IncompProcData_SDate_F.ValueChanged, dtpCP_IncompProcData_SDate_T.ValueChanged
        Try

            Dim dtFmt As System.Globalization.DateTimeFormatInfo = New System.Globalization.CultureInfo("en-US", False).DateTimeFormat
            Select Case sender.Name
                Case dtpCP_IncompProcData_SDate_F.Name
                    If (dtpCP_IncompProcData_SDate_F.Value.Day > dtpCP_IncompProcData_SDate_T.Value.Day) Or _
                       (dtpCP_IncompProcData_SDate_F.Value.Month <> dtpCP_IncompProcData_SDate_T.Value.Month) Or _
                       (dtpCP_IncompProcData_SDate_F.Value.Year <> dtpCP_IncompProcData_SDate_T.Value.Year) Then
                        ' When From's day passes To's day, To simply takes From's full date, so
                        ' month and year move along with it.
                        If dtpCP_IncompProcData_SDate_F.Value.Day > dtpCP_IncompProcData_SDate_T.Value.Day Then
                            dtpCP_IncompProcData_SDate_T.Value = dtpCP_IncompProcData_SDate_F.Value
                        Else
                            'check days in selected month and year
                            Dim maxDay As String = Date.DaysInMonth(dtpCP_IncompProcData_SDate_F.Value.Year, _
                                                                    dtpCP_IncompProcData_SDate_F.Value.Month)
                            ' Example: From on day 5 of a 28-day month and To on day 30 of a later
                            ' month gives 30 > 28, so To becomes day 28 of From's month and year.
                            If dtpCP_IncompProcData_SDate_T.Value.Day > CDbl(maxDay) Then
                                dtpCP_IncompProcData_SDate_T.Value = _
                               Convert.ToDateTime((dtpCP_IncompProcData_SDate_F.Value.Month).ToString & "/" & maxDay & "/" & _
                                                 (dtpCP_IncompProcData_SDate_F.Value.Year).ToString, dtFmt)
                            Else
                                ' To keeps its own day and moves into From's month and year, so
                                ' From day 10 and To day 20 of a later month gives To on day 20 of
                                ' From's month.
                                dtpCP_IncompProcData_SDate_T.Value = _
                                Convert.ToDateTime((dtpCP_IncompProcData_SDate_F.Value.Month).ToString & "/" & _
                                                    (dtpCP_IncompProcData_SDate_T.Value.Day).ToString & "/" & _
                                                    (dtpCP_IncompProcData_SDate_F.Value.Year).ToString, dtFmt)
                            End If

                        End If
                    End If

                Case dtpCP_IncompProcData_SDate_T.Name
                    If (dtpCP_IncompProcData_SDate_T.Value.Day < dtpCP_IncompProcData_SDate_F.Value.Day) Or _
                       (dtpCP_IncompProcData_SDate_T.Value.Month <> dtpCP_IncompProcData_SDate_F.Value.Month) Or _
                       (dtpCP_IncompProcData_SDate_T.Value.Year <> dtpCP_IncompProcData_SDate_F.Value.Year) Then
                        ' Mirrors the From branch: when To falls below From's day, From takes To's
                        ' full date.
                        If dtpCP_IncompProcData_SDate_T.Value.Day < dtpCP_IncompProcData_SDate_F.Value.Day Then
                            dtpCP_IncompProcData_SDate_F.Value = dtpCP_IncompProcData_SDate_T.Value
                        Else
                            'check days in selected month and year
                            Dim maxDay As String = Date.DaysInMonth(dtpCP_IncompProcData_SDate_T.Value.Year, _
                                                                    dtpCP_IncompProcData_SDate_T.Value.Month)
                            If dtpCP_IncompProcData_SDate_F.Value.Day > CDbl(maxDay) Then
                                dtpCP_IncompProcData_SDate_T.Value = _
                               Convert.ToDateTime((dtpCP_IncompProcData_SDate_T.Value.Month).ToString & "/" & maxDay & "/" & _
                                                 (dtpCP_IncompProcData_SDate_T.Value.Year).ToString, dtFmt)
                            Else
                                ' From keeps its own day and moves into To's month and year. Its
                                ' day stays at or below To's day, so the re-raised handler leaves
                                ' the pair alone.
                                dtpCP_IncompProcData_SDate_F.Value = _
                                Convert.ToDateTime((dtpCP_IncompProcData_SDate_T.Value.Month).ToString & "/" & _
                                                    (dtpCP_IncompProcData_SDate_F.Value.Day).ToString & "/" & _
                                                    (dtpCP_IncompProcData_SDate_T.Value.Year).ToString, dtFmt)
                            End If

                        End If
                    End If

            End Select

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.errSystem, "frmRptSort - Sorting_Options_Protection_SelectedIndexChanged : " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Keeps the From index at or below the To index. Because both combos are filled from the same
    ''' sorted list, this keeps the staff range in ascending order. Setting the other combo
    ''' re-raises this handler, and that pass finds the order already correct.
    ''' </summary>
    Private Sub cboIncompProcData_StaffNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCP_IncompProcData_StaffNo_F.SelectedIndexChanged, cboCP_IncompProcData_StaffNo_T.SelectedIndexChanged
        Dim cboIncompProcData As ComboBox = CType(sender, ComboBox)
        If (cboIncompProcData.Name = cboCP_IncompProcData_StaffNo_F.Name And _
            cboCP_IncompProcData_StaffNo_F.SelectedIndex > cboCP_IncompProcData_StaffNo_T.SelectedIndex) Then
            cboCP_IncompProcData_StaffNo_T.SelectedIndex = cboIncompProcData.SelectedIndex
        ElseIf (cboIncompProcData.Name = cboCP_IncompProcData_StaffNo_T.Name And _
           cboCP_IncompProcData_StaffNo_T.SelectedIndex < cboCP_IncompProcData_StaffNo_F.SelectedIndex) Then
            cboCP_IncompProcData_StaffNo_F.SelectedIndex = cboIncompProcData.SelectedIndex
        End If

    End Sub

    ''' <summary>
    ''' Same index rule as the staff combos, applied to the card number From/To pair.
    ''' </summary>
    Private Sub cboIncompProcData_CardNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCP_IncompProcData_CardNo_F.SelectedIndexChanged, cboCP_IncompProcData_CardNo_T.SelectedIndexChanged
        Dim cboIncompProcData As ComboBox = CType(sender, ComboBox)
        If (cboIncompProcData.Name = cboCP_IncompProcData_CardNo_F.Name And _
            cboCP_IncompProcData_CardNo_F.SelectedIndex > cboCP_IncompProcData_CardNo_T.SelectedIndex) Then
            cboCP_IncompProcData_CardNo_T.SelectedIndex = cboIncompProcData.SelectedIndex
        ElseIf (cboIncompProcData.Name = cboCP_IncompProcData_CardNo_T.Name And _
           cboCP_IncompProcData_CardNo_T.SelectedIndex < cboCP_IncompProcData_CardNo_F.SelectedIndex) Then
            cboCP_IncompProcData_CardNo_F.SelectedIndex = cboIncompProcData.SelectedIndex
        End If

    End Sub

    Private Sub chkCP_IncompProcData_Sort_By_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCP_IncompProcData_Sort_By.CheckedChanged
        cboCP_IncompProcData_Sort_By.Enabled = chkCP_IncompProcData_Sort_By.Checked
        ' Sort_Order mirrors the checkbox and is read later by CreateCP_IncompProcData to decide
        ' whether to add the chosen sort column.
        Sort_Order = chkCP_IncompProcData_Sort_By.Checked
    End Sub
    Private Sub chkCP_IncompProcData_StaffNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCP_IncompProcData_StaffNo.CheckedChanged
        cboCP_IncompProcData_StaffNo_F.Enabled = chkCP_IncompProcData_StaffNo.Checked
        cboCP_IncompProcData_StaffNo_T.Enabled = chkCP_IncompProcData_StaffNo.Checked
    End Sub

    Private Sub chkCP_IncompProcData_CardNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCP_IncompProcData_CardNo.CheckedChanged
        cboCP_IncompProcData_CardNo_F.Enabled = chkCP_IncompProcData_CardNo.Checked
        cboCP_IncompProcData_CardNo_T.Enabled = chkCP_IncompProcData_CardNo.Checked
    End Sub

#End Region

    ''' <summary>
    ''' The dialog is modal, so GetCP_IncompProcData runs only after it closes and has been
    ''' disposed.
    ''' </summary>
    Private Sub btnCP_IncompProcData_Process_Data_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCP_IncompProcData_Process_Data.Click
        Dim frmProcessIncompleteRecordCarPark As frmProcessIncompleteRecords = New frmProcessIncompleteRecords
        frmProcessIncompleteRecordCarPark.ShowDialog(Me)
        frmProcessIncompleteRecordCarPark.Dispose()

        GetCP_IncompProcData()
    End Sub

    ''' <summary>
    ''' Refills both staff combos with the distinct staff numbers. If the query fails, the method
    ''' returns before clearing anything, so the combos keep their old items.
    ''' </summary>
    Private Sub GetCP_InCompProcDataStaffNo()
        Dim StrSQL As String
        Dim arrNo As ArrayList
        Dim sStaffNoArr() As String
        Dim mStaffNoArr() As String
        Dim x As Integer

        ' The target database must be set on the shared SQL object before each query.
        SQL.DBServer = DBPath

        StrSQL = "SELECT DISTINCT StaffNo FROM CP_IncompProcData ORDER BY StaffNo"
        arrNo = New ArrayList

        Try
            If Not SQL.ExecuteSQLQuery(StrSQL, arrNo) Then
                MsgBox("Unable to retrieve CP_IncompProcData info-Staff No. from database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ErrorLog.errSystem, "fCPark - GetCP_InCompProcDataStaffNo : " & _
                                "Failed to retrieve info from CP_IncompProcData table <" & StrSQL & ">")
                Exit Sub
            End If

            cboCP_IncompProcData_StaffNo_F.Items.Clear()
            cboCP_IncompProcData_StaffNo_T.Items.Clear()
            cboCP_IncompProcData_StaffNo_F.Text = ""
            cboCP_IncompProcData_StaffNo_T.Text = ""

            If arrNo.Count > 0 Then
                ReDim sStaffNoArr(arrNo.Count - 1)

                For x = 0 To arrNo.Count - 1
                    ' Each row comes back as a '|'-separated string, and only its first field,
                    ' trimmed, is kept.
                    mStaffNoArr = Split(arrNo.Item(x), "|")
                    sStaffNoArr(x) = Trim(mStaffNoArr(0))
                Next
                cboCP_IncompProcData_StaffNo_F.Items.AddRange(sStaffNoArr)
                cboCP_IncompProcData_StaffNo_T.Items.AddRange(sStaffNoArr)
                ' Both combos start on the first, lowest value. An empty result leaves them with
                ' no items and blank text.
                cboCP_IncompProcData_StaffNo_F.SelectedIndex = 0
                cboCP_IncompProcData_StaffNo_T.SelectedIndex = 0
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.errSystem, "fCPark - GetCP_InCompProcDataStaffNo : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as the staff loader, for distinct card numbers. A failed query returns before
    ''' clearing, so the card combos keep their old contents.
    ''' </summary>
    Private Sub GetCP_InCompProcDataCardNo()
        Dim StrSQL As String
        Dim arrNo As ArrayList
        Dim sCardNoArr() As String
        Dim mCardNoArr() As String
        Dim x As Integer

        SQL.DBServer = DBPath

        StrSQL = "SELECT DISTINCT CardNo FROM CP_IncompProcData ORDER BY CardNo"
        arrNo = New ArrayList

        Try
            If Not SQL.ExecuteSQLQuery(StrSQL, arrNo) Then
                MsgBox("Unable to retrieve CP_IncompProcData info-Card No. from database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ErrorLog.errSystem, "fCPark - GetCP_InCompProcDataCardNo : " & _
                                "Failed to retrieve info from CP_IncompProcData table <" & StrSQL & ">")
                Exit Sub
            End If

            cboCP_IncompProcData_CardNo_F.Items.Clear()
            cboCP_IncompProcData_CardNo_T.Items.Clear()
            cboCP_IncompProcData_CardNo_F.Text = ""
            cboCP_IncompProcData_CardNo_T.Text = ""

            If arrNo.Count > 0 Then
                ReDim sCardNoArr(arrNo.Count - 1)

                For x = 0 To arrNo.Count - 1
                    mCardNoArr = Split(arrNo.Item(x), "|")
                    sCardNoArr(x) = Trim(mCardNoArr(0))
                Next
                cboCP_IncompProcData_CardNo_F.Items.AddRange(sCardNoArr)
                cboCP_IncompProcData_CardNo_T.Items.AddRange(sCardNoArr)
                cboCP_IncompProcData_CardNo_F.SelectedIndex = 0
                cboCP_IncompProcData_CardNo_T.SelectedIndex = 0
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.errSystem, "fCPark - GetCP_InCompProcDataCardNo : " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Runs the status query with the same failure handling as the staff and card loaders: a
    ''' message box plus a log entry that includes the SQL text.
    ''' </summary>
    Private Sub GetCP_InCompProcDataStatus()
        Dim StrSQL As String
        Dim arrNo As ArrayList
        Dim sCardNoArr() As String
        Dim mCardNoArr() As String
        Dim x As Integer

        SQL.DBServer = DBPath

        StrSQL = "SELECT Status FROM CP_IncompProcData ORDER BY Status"
        arrNo = New ArrayList

        Try
            If Not SQL.ExecuteSQLQuery(StrSQL, arrNo) Then
                MsgBox("Unable to retrieve CP_IncompProcData info-Status from database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ErrorLog.errSystem, "fCPark - GetCP_InCompProcDataStatus : " & _
                                "Failed to retrieve info from CP_IncompProcData table <" & StrSQL & ">")
                Exit Sub
            End If

            If arrNo.Count > 0 Then
                ReDim sCardNoArr(arrNo.Count - 1)

                For x = 0 To arrNo.Count - 1
                    mCardNoArr = Split(arrNo.Item(x), "|")
                    sCardNoArr(x) = Trim(mCardNoArr(0))
                Next
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.errSystem, "fCPark - GetCP_InCompProcDataStatus : " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Builds the report query into QueryString and does not run it. Text from the combos has
    ''' single quotes doubled so it stays inside its SQL literal.
    ''' </summary>
    Private Sub CreateCP_IncompProcData()
        Dim StrSQL As String

        SQL.DBServer = DBPath

        Try
            ' SDate is compared as fixed-width yyyyMMdd text, so string order matches date order
            ' and both ends of the range are inclusive. Name is the StaffNo column repeated under
            ' another name.
            StrSQL = "SELECT SDate, StaffNo, StaffNo AS Name, CardNo, VInTime, VOutTime, Status FROM CP_IncompProcData " & _
                    "WHERE (SDate >= '" & dtpCP_IncompProcData_SDate_F.Value.ToString("yyyyMMdd") & "' AND " & _
                            "SDate <= '" & dtpCP_IncompProcData_SDate_T.Value.ToString("yyyyMMdd") & "')"
            ' The card range is applied only when its checkbox is ticked. The comparison is on
            ' text, so both bounds are inclusive string comparisons.
            If chkCP_IncompProcData_CardNo.Checked Then
                StrSQL = StrSQL & " AND " & _
                        "(CardNo >= '" & cboCP_IncompProcData_CardNo_F.Text.Trim.Replace("'", "''") & "' AND " & _
                        "CardNo <= '" & cboCP_IncompProcData_CardNo_T.Text.Trim.Replace("'", "''") & "')"
            End If
            If chkCP_IncompProcData_StaffNo.Checked Then
                StrSQL = StrSQL & " AND " & _
                            "(StaffNo >= '" & cboCP_IncompProcData_StaffNo_F.Text.Trim.Replace("'", "''") & "' AND " & _
                            "StaffNo <= '" & cboCP_IncompProcData_StaffNo_T.Text.Trim.Replace("'", "''") & "')"
            End If
            If rbtnCP_IncompProcData_All_Status.Checked = True Then
                StrSQL = StrSQL
            End If
            ' Status '1' is the value this report filters on when the incomplete option is chosen.
            If rbtnCP_IncompProcData_Incomplete_Status.Checked = True Then
                StrSQL = StrSQL & " AND (Status = '1')"
            End If
            If Not chkCP_IncompProcData_Sort_By.Checked Then
                StrSQL = StrSQL & " ORDER BY SDate"
            End If
            ' With the sort box ticked and "CardNo" chosen, the query ends " ORDER BY CardNo,
            ' SDate, VInTime", so rows within one card stay in date and entry-time order.
            If Sort_Order Then
                Dim tmpsortOrdNum As String
                tmpsortOrdNum = " ORDER BY "
                If cboCP_IncompProcData_Sort_By.Text = "StaffNo" Then
                    tmpsortOrdNum = tmpsortOrdNum + "StaffNo"
                ElseIf cboCP_IncompProcData_Sort_By.Text = "CardNo" Then
                    tmpsortOrdNum = tmpsortOrdNum + "CardNo"
                ElseIf cboCP_IncompProcData_Sort_By.Text = "Status" Then
                    tmpsortOrdNum = tmpsortOrdNum + "Status"
                End If
                StrSQL = StrSQL & tmpsortOrdNum & ", SDate, VInTime"
            End If

            QueryString = StrSQL

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.errSystem, "fCPark - CreateCP_IncompProcData : " & ex.Message)
        End Try
    End Sub

#Region "Search"

    ''' <summary>
    ''' Builds the WHERE clause for the current search type and passes it to PopulateDataGrid. An
    ''' exact match is always included. The First, Middle and Last boxes add an OR LIKE that matches
    ''' by prefix, by substring or by suffix, and they are checked in that order, so First wins if
    ''' several are ticked.
    ''' </summary>
    Private Sub SearchType()
        Dim strTxt As String = Nothing
        Dim sSearch As String = txtSearch.Text.Trim.Replace("'", "''")
        If Rbtn_ParkingLot.Checked = True Then
            strTxt = "WHERE CP_Card.ParkingLotNo = '" & sSearch & "' "
            If ChkFirst_CP.Checked = True Then
                ' Example: "A12" with First ticked gives "WHERE CP_Card.ParkingLotNo = 'A12' OR
                ' CP_Card.ParkingLotNo LIKE 'A12%'".
                strTxt = strTxt & "OR CP_Card.ParkingLotNo LIKE '" & sSearch & "%'"
            ElseIf ChkMiddle_CP.Checked = True Then
                strTxt = strTxt & "OR CP_Card.ParkingLotNo LIKE '%" & sSearch & "%'"
            ElseIf ChkLast_CP.Checked = True Then
                strTxt = strTxt & "OR CP_Card.ParkingLotNo LIKE '%" & sSearch & "'"
            End If

        ElseIf Rbtn_CarPlate.Checked = True Then
            ' A plate can sit in any of the three car columns, so each condition is repeated for
            ' Car1, Car2 and Car3 and joined with OR.
            strTxt = "WHERE CP_Card.Car1 = '" & sSearch & "' OR " & _
                     "CP_Card.Car2 = '" & sSearch & "' OR " & _
                     "CP_Card.Car3 = '" & sSearch & "' "
            If ChkFirst_CP.Checked = True Then
                strTxt = strTxt & "OR CP_Card.Car1 LIKE '" & sSearch & "%'" & _
                        " OR CP_Card.Car2 LIKE '" & sSearch & "%'" & _
                        " OR CP_Card.Car3 LIKE '" & sSearch & "%'"
            ElseIf ChkMiddle_CP.Checked = True Then
                strTxt = strTxt & "OR CP_Card.Car1 LIKE '%" & sSearch & "%'" & _
                             " OR CP_Card.Car2 LIKE '%" & sSearch & "%'" & _
                             " OR CP_Card.Car3 LIKE '%" & sSearch & "%'"
            ElseIf ChkLast_CP.Checked = True Then
                strTxt = strTxt & "OR CP_Card.Car1 LIKE '%" & sSearch & "'" & _
                                " OR CP_Card.Car2 LIKE '%" & sSearch & "'" & _
                                " OR CP_Card.Car3 LIKE '%" & sSearch & "'"
            End If

        ElseIf rbtnName_CP.Checked = True Then
            ' Name and card number searches use an exact match only. The radio handler disables
            ' and clears the match boxes for these two types.
            strTxt = "WHERE  Personnel.Name = '" & sSearch & "'"

        ElseIf rbtnCardNo_CP1.Checked = True Then
            strTxt = "WHERE CP_Card.CardNo = '" & sSearch & "'"
        End If

        PopulateDataGrid(strTxt)
    End Sub

    ''' <summary>
    ''' Shared by all four search radios. It fires for both the radio being unchecked and the one
    ''' being checked, so it runs twice per switch. Clearing the autocomplete list first keeps one
    ''' type's suggestions from mixing into another's.
    ''' </summary>
    Private Sub Rbtn_ParkingLot_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Rbtn_ParkingLot.CheckedChanged, Rbtn_CarPlate.CheckedChanged, rbtnName_CP.CheckedChanged, rbtnCardNo_CP1.CheckedChanged
        Try

            txtSearch.AutoCompleteCustomSource.Clear()
            If Rbtn_ParkingLot.Checked = True Then
                lblSearch.Text = "Parking Lot :"
                txtSearch.Text = ""
                ChkFirst_CP.Enabled = True
                ChkMiddle_CP.Enabled = True
                ChkLast_CP.Enabled = True
                If Not NoAutoComplete Then txtSearch.AutoCompleteCustomSource.AddRange(aCarLot)
            ElseIf Rbtn_CarPlate.Checked = True Then
                lblSearch.Text = "Car Plate :"
                txtSearch.Text = ""
                ChkFirst_CP.Enabled = True
                ChkMiddle_CP.Enabled = True
                ChkLast_CP.Enabled = True
            ElseIf rbtnName_CP.Checked = True Then
                ' The label prefix comes from CPersonnel, trimmed.
                lblSearch.Text = CPersonnel.Trim & " Name :"
                txtSearch.Text = ""
                ChkFirst_CP.Enabled = False
                ChkMiddle_CP.Enabled = False
                ChkLast_CP.Enabled = False
                If Not NoAutoComplete Then txtSearch.AutoCompleteCustomSource.AddRange(aName)
                ChkFirst_CP.Checked = False
                ChkMiddle_CP.Checked = False
                ChkLast_CP.Checked = False

            ElseIf rbtnCardNo_CP1.Checked = True Then
                lblSearch.Text = "Card No: "
                txtSearch.Text = ""
                ChkFirst_CP.Enabled = False
                ChkMiddle_CP.Enabled = False
                ChkLast_CP.Enabled = False
                If Not NoAutoComplete Then txtSearch.AutoCompleteCustomSource.AddRange(aCardNo)
                ChkFirst_CP.Checked = False
                ChkMiddle_CP.Checked = False
                ChkLast_CP.Checked = False
            End If
            txtSearch.Focus()
            txtSearch.SelectAll()
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.errSystem, "fCPark - Rbtn_ParkingLot_CheckedChanged : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rejects only an empty box. Comparing a string with Nothing in VB is true for "", but text of
    ''' spaces passes here and SearchType then trims it to an empty value.
    ''' </summary>
    Private Sub BtnSearch_CarPark_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSearch_CarPark.Click
        If Rbtn_ParkingLot.Checked Then
            If txtSearch.Text = Nothing Then
                MsgBox("The Parking Lot cannot be blank.", MsgBoxStyle.Critical, FrmTitle)
                txtSearch.Focus()
                Exit Sub
            End If
        ElseIf Rbtn_CarPlate.Checked Then
            If txtSearch.Text = Nothing Then
                MsgBox("The Car Plate cannot be blank.", MsgBoxStyle.Critical, FrmTitle)
                txtSearch.Focus()
                Exit Sub
            End If
        ElseIf rbtnName_CP.Checked Then
            If txtSearch.Text = Nothing Then
                MsgBox("The name cannot be blank.", MsgBoxStyle.Critical, FrmTitle)
                txtSearch.Focus()
                Exit Sub
            End If
        ElseIf rbtnCardNo_CP1.Checked Then
            If txtSearch.Text = Nothing Then
                MsgBox("The car park card number cannot be blank.", MsgBoxStyle.Critical, FrmTitle)
                txtSearch.Focus()
                Exit Sub
            End If
        End If
        SearchType()

        ' The details shown come from the first cell of the grid's current row after the filter is
        ' applied.
        If dgvCP_Info.RowCount > 0 Then ShowInfo(dgvCP_Info.CurrentRow.Cells(0).Value.ToString)

        If dgvCP_Info.RowCount = 0 Then
            MsgBox("Unable to found the data.", MsgBoxStyle.Information, FrmTitle)
            ' With no match, SearchCar and CP_CardsCol are reset and the grid is repopulated the
            ' same way the Refresh button does it. The panel stays open so the user can retype.
            SearchCar = Nothing
            CP_CardsCol = 0
            PopulateDataGrid(SearchCar)
            txtSearch.Focus()
            txtSearch.SelectAll()
        Else
            ' On success the search panel hides and Refresh appears, giving a way back to the
            ' unfiltered grid.
            PnlSearch_CarPark.Visible = False
            btn_Refresh.Visible = True
        End If

    End Sub

    Private Sub btn_Refresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Refresh.Click
        SearchCar = Nothing
        PopulateDataGrid(SearchCar)
        btn_Refresh.Visible = False
    End Sub

    ''' <summary>
    ''' Hides Refresh, restores the card controls to the fModeDef mode and empties the search box.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCanc_CarPark.Click
        btn_Refresh.Visible = False
        SetCardsControls(fModeDef)
        txtSearch.Text = ""
    End Sub
    ''' <summary>
    ''' Blocks these characters when typed into the plate and lot boxes. '|' is the separator that
    ''' query rows are split on in this file, and the single quote delimits the SQL literals built
    ''' here.
    ''' </summary>
    Private Sub txtBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles txtCP_CarReg.KeyPress, txtCP_LotNo.KeyPress
        Select Case e.KeyChar
            Case "|", "'", "*", "[", "]", ";"
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' The link's own text holds the expanded or collapsed state. When expanded, the panel grows to
    ''' 340 and the splitter sits at 178, the same height the panel has when collapsed.
    ''' </summary>
    Private Sub LlblDesc_CarPar_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LlblDesc_CarPark.LinkClicked
        If LlblDesc_CarPark.Text = "Search Format>>" Then
            LlblDesc_CarPark.Text = "Search Format<<"
            PnlSearch_CarPark.Height = 340
            ScSearch_CarPark.Panel2Collapsed = False
            ScSearch_CarPark.SplitterDistance = 178
        Else
            LlblDesc_CarPark.Text = "Search Format>>"
            PnlSearch_CarPark.Height = 178
            ScSearch_CarPark.Panel2Collapsed = True
        End If

    End Sub

#End Region

End Class
