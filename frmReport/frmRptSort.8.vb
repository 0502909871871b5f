' Builds the SQL text for several reports from filter controls on a report-sort dialog. Loader
' methods fill start/end combo pairs from the database, and paired change handlers keep each start
' selection at or before its end. The View button picks a query builder by SortWhichReport. The
' builder writes the shared QueryString field, which is handed to the owning frmReportViewer
' through RptQuery before the dialog closes with OK. Each loader sets SQL.DBServer, runs one query
' and closes the connection in a Finally block, so the connection is closed even when the loader
' exits early.
Imports Microsoft.Reporting.WinForms

Imports System.Security
Imports System.Security.Cryptography

Imports System.Data.SqlClient

Imports cDataBase
Imports cCommonFunc
Imports ITGSW01CliConfig


Partial Public Class frmRptSort
    Inherits System.Windows.Forms.Form

#Region " System Group "

    ''' <summary>
    ''' Keeps the start group's index at or before the end group's index. Example: with start at 3
    ''' and end at 1, the end is moved to 3. Moving the other combo raises this handler again for
    ''' that combo, but the indexes are then equal, so nothing more changes.
    ''' </summary>
    Private Sub SysGroupSelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRptSort_SysUsrGrpStart.SelectedIndexChanged, cboRptSort_SysUsrGrpEnd.SelectedIndexChanged

        With CType(sender, ComboBox)
            If .Name = cboRptSort_SysUsrGrpStart.Name Then
                If .SelectedIndex > cboRptSort_SysUsrGrpEnd.SelectedIndex Then
                    cboRptSort_SysUsrGrpEnd.SelectedIndex = .SelectedIndex
                End If
            ElseIf .Name = cboRptSort_SysUsrGrpEnd.Name Then
                If .SelectedIndex < cboRptSort_SysUsrGrpStart.SelectedIndex Then
                    cboRptSort_SysUsrGrpStart.SelectedIndex = .SelectedIndex
                End If
            End If
        End With

    End Sub

    ''' <summary>
    ''' Adds up to three optional inclusive ranges to QueryString, joined with AND. Example: with
    ''' only name and group checked, the text becomes "... WHERE(SystemUser.Name &gt;= ... ) AND
    ''' (SystemUser.SysGroupTag &gt;= ...)".
    ''' </summary>
    Private Sub CreateSysUserReport()

        QueryString = "SELECT SystemUser.Username, SystemUser.Name, SystemUser.Password, SystemUser.SysGroupTag, SystemUser.Description FROM SystemUser"

        ' WHERE is written only when at least one filter is on; with none checked, every
        ' SystemUser row is selected.
        If (chkRptSort_SysUsrUName.Checked = True) Or _
           (chkRptSort_SysUsrName.Checked = True) Or _
           (chkRptSort_SysUsrGrp.Checked = True) Then
            QueryString = QueryString + " WHERE"
        End If

        If chkRptSort_SysUsrUName.Checked = True Then
            ' Doubling each single quote keeps an apostrophe inside the SQL literal, so "O'Neil"
            ' becomes 'O''Neil'. Both bounds are compared as strings and include the end values.
            QueryString = QueryString + " (SystemUser.Username >= '" + cboRptSort_SysUsrUNameStart.Text.Replace("'", "''") + "' AND SystemUser.Username <= '" + cboRptSort_SysUsrUNameEnd.Text.Replace("'", "''") + "')"
        End If

        If chkRptSort_SysUsrName.Checked = True Then
            Dim nFlags As String = ""
            ' A leading AND is needed only when an earlier clause has already been written.
            If chkRptSort_SysUsrUName.Checked = True Then
                nFlags = " AND "
            End If
            QueryString = QueryString + nFlags + "(SystemUser.Name >= '" + cboRptSort_SysUsrNameStart.Text.Replace("'", "''") + "' AND SystemUser.Name <= '" + cboRptSort_SysUsrNameEnd.Text.Replace("'", "''") + "')"
        End If

        If chkRptSort_SysUsrGrp.Checked = True Then
            Dim nFlags As String = ""
            If (chkRptSort_SysUsrUName.Checked = True) Or _
               (chkRptSort_SysUsrName.Checked = True) Then
                nFlags = " AND "
            End If
            QueryString = QueryString + nFlags + "(SystemUser.SysGroupTag >= '" + cboRptSort_SysUsrGrpStart.Text.Replace("'", "''") + "' AND SystemUser.SysGroupTag <= '" + cboRptSort_SysUsrGrpEnd.Text.Replace("'", "''") + "')"
        End If

        ' Rows are sorted by Name whichever filters are used.
        QueryString = QueryString + " ORDER BY SystemUser.Name"

    End Sub

#End Region


#Region " System Grp "

    ''' <summary>
    ''' Fills both system group combos with the distinct tags. If the query fails, the user sees a
    ''' message, the failure is logged and the method returns before any selection is made. The
    ''' Finally block still closes the connection.
    ''' </summary>
    Private Sub GetSysGrpValues()

        SQL.DBServer = DBPath

        Try
            Dim tblsql As String
            Dim tblResult As ArrayList
            Dim returnStr() As String

            Try
                tblsql = "SELECT DISTINCT SysGroupTag FROM SystemGroup ORDER BY SysGroupTag"
                tblResult = New ArrayList
                Dim nIdxCnt As Integer

                ' The combos are cleared before the query, so a failed or empty query leaves them
                ' empty rather than showing old tags.
                cboRptSort_SysGrpStart.Items.Clear()
                cboRptSort_SysGrpEnd.Items.Clear()

                If SQL.ExecuteSQLQuery(tblsql, tblResult) = False Then
                    MsgBox("Unable to retrieve system group data from the database", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MAIS - Report Sort")
                    LOG.WriteErrLog(0, "frmRptSort - GetSysGroupValues : Failed to retrieve info from SystemGroup table <" & tblsql & ">")
                    Exit Sub
                End If

                ' With no rows, no selection is set and both combos stay empty with SelectedIndex
                ' -1.
                If tblResult.Count > 0 Then

                    ReDim returnStr(tblResult.Count - 1)
                    Dim chkstr() As String

                    For nIdxCnt = 0 To tblResult.Count - 1
                        ' Each result entry is split on "|" and only its first field, trimmed, is
                        ' kept as the tag.
                        chkstr = Split(tblResult(nIdxCnt), "|")
                        returnStr(nIdxCnt) = Trim(chkstr(0))
                    Next
                    cboRptSort_SysGrpStart.Items.AddRange(returnStr)
                    cboRptSort_SysGrpEnd.Items.AddRange(returnStr)

                    ' Both combos start on the first tag. Each assignment raises
                    ' SysGrpSelectedIndexChanged, which clears the All box.
                    cboRptSort_SysGrpStart.SelectedIndex = 0
                    cboRptSort_SysGrpEnd.SelectedIndex = 0
                End If

            Catch ex As Exception
                LOG.WriteErrLog(0, "frmRptSort - GetSysGrpValues : " & ex.Message)
            End Try
        Finally
            SQL.Close()
        End Try

    End Sub

    Private Sub chkRptSort_SysGrpAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRptSort_SysGrpAll.CheckedChanged
        If chkRptSort_SysGrpAll.Checked = True Then
            cboRptSort_SysGrpStart.SelectedIndex = 0
            cboRptSort_SysGrpEnd.SelectedIndex = cboRptSort_SysGrpEnd.Items.Count - 1
            chkRptSort_SysGrpAll.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' Any direct change to either group combo clears the All box, so the box stays ticked only
    ''' after chkRptSort_SysGrpAll_CheckedChanged has set the full range.
    ''' </summary>
    Private Sub SysGrpSelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRptSort_SysGrpStart.SelectedIndexChanged, cboRptSort_SysGrpEnd.SelectedIndexChanged

        'Switch off the check tickbox
        If chkRptSort_SysGrpAll.Checked = True Then chkRptSort_SysGrpAll.Checked = False

    End Sub

    ''' <summary>
    ''' Unlike the system user report, the group report always filters on the inclusive tag range
    ''' from the two combos.
    ''' </summary>
    Private Sub CreateSysGroupQuery()

        QueryString = "SELECT SysGroupTag, GroupFunction FROM SystemGroup" + _
                      " WHERE (SysGroupTag >= '" + cboRptSort_SysGrpStart.Text.Replace("'", "''") + "' AND SysGroupTag <= '" + cboRptSort_SysGrpEnd.Text.Replace("'", "''") + "')" + _
                      " ORDER BY SysGroupTag, GroupFunction"

    End Sub

#End Region

#Region " Audit Trail "

    ''' <summary>
    ''' The user combos are loaded first, then both pickers are set to the current moment, so the
    ''' default date range is today.
    ''' </summary>
    Private Sub GetAuditTrailValues()

        Call GetAuditTrailUsrs()

        ' The start is set first. If it passes the old end, AuditTrail_Date_ValueChanged moves the
        ' end up to match, and the next line sets the end anyway.
        dtpRptSort_AuditTrail_DateStart.Value = Now
        dtpRptSort_AuditTrail_DateEnd.Value = Now

    End Sub

    ''' <summary>
    ''' Lists every username for the audit trail user range. Unlike the group loader, this method
    ''' clears the combos before it sets the server.
    ''' </summary>
    Private Sub GetAuditTrailUsrs()

        cboRptSort_AuditTrail_UsrStart.Items.Clear()
        cboRptSort_AuditTrail_UsrEnd.Items.Clear()

        SQL.DBServer = DBPath

        Try
            Dim tblsql As String
            Dim tblResult As ArrayList
            Dim returnStr() As String

            Try
                tblsql = "SELECT Username FROM SystemUser ORDER BY Username"
                tblResult = New ArrayList

                Dim nIdxCnt As Integer

                If SQL.ExecuteSQLQuery(tblsql, tblResult) = False Then
                    ' The message box caption comes from FrmTitle here, not from a fixed string.
                    MsgBox("Unable to retrieve system user from database", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, FrmTitle)
                    LOG.WriteErrLog(0, "frmRptSort - GetAuditTrailUsrs : Failed to retrieve info from table SystemUser table <" & tblsql & ">")
                    Exit Sub
                End If

                If tblResult.Count > 0 Then
                    ReDim returnStr(tblResult.Count - 1)

                    Dim chkstr() As String
                    For nIdxCnt = 0 To tblResult.Count - 1
                        chkstr = Split(tblResult(nIdxCnt), "|")
                        returnStr(nIdxCnt) = Trim(chkstr(0))
                    Next
                    cboRptSort_AuditTrail_UsrStart.Items.AddRange(returnStr)
                    cboRptSort_AuditTrail_UsrEnd.Items.AddRange(returnStr)

                    ' Both combos start on the first username. CreateAuditTrailQuery always
                    ' filters on this range, so the default report covers only that one user until
                    ' the end combo is changed.
                    cboRptSort_AuditTrail_UsrStart.SelectedIndex = 0
                    cboRptSort_AuditTrail_UsrEnd.SelectedIndex = 0
                End If

            Catch ex As Exception
                LOG.WriteErrLog(0, "frmRptSort - GetAuditTrailUsrs : " & ex.Message)
            End Try
        Finally
            SQL.Close()
        End Try

    End Sub

    ''' <summary>
    ''' The pickers are usable only while the date filter is on. CreateAuditTrailQuery checks the
    ''' same box to decide whether to add the date clause.
    ''' </summary>
    Private Sub chkRptSort_AuditTrail_Date_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRptSort_AuditTrail_Date.CheckedChanged

        dtpRptSort_AuditTrail_DateStart.Enabled = chkRptSort_AuditTrail_Date.Checked
        dtpRptSort_AuditTrail_DateEnd.Enabled = chkRptSort_AuditTrail_Date.Checked

    End Sub

    ''' <summary>
    ''' Applies the same start-before-end rule as the system group pair, using list positions.
    ''' Because the list is sorted by Username, position order matches name order.
    ''' </summary>
    Private Sub AuditTrail_Usr_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRptSort_AuditTrail_UsrStart.SelectedIndexChanged, cboRptSort_AuditTrail_UsrEnd.SelectedIndexChanged

        With CType(sender, ComboBox)

            If .Name = cboRptSort_AuditTrail_UsrStart.Name Then
                If .SelectedIndex > cboRptSort_AuditTrail_UsrEnd.SelectedIndex Then
                    cboRptSort_AuditTrail_UsrEnd.SelectedIndex = .SelectedIndex
                End If
            ElseIf .Name = cboRptSort_AuditTrail_UsrEnd.Name Then
                If .SelectedIndex < cboRptSort_AuditTrail_UsrStart.SelectedIndex Then
                    cboRptSort_AuditTrail_UsrStart.SelectedIndex = .SelectedIndex
                End If
            End If
        End With

    End Sub

    ''' <summary>
    ''' Keeps the start date at or before the end date. The comparison uses the full DateTime,
    ''' including the time of day, so moving the start past the end drags the end to the same value.
    ''' </summary>
    Private Sub AuditTrail_Date_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpRptSort_AuditTrail_DateStart.ValueChanged, dtpRptSort_AuditTrail_DateEnd.ValueChanged

        With CType(sender, DateTimePicker)

            If .Name = dtpRptSort_AuditTrail_DateStart.Name Then
                If .Value > dtpRptSort_AuditTrail_DateEnd.Value Then
                    dtpRptSort_AuditTrail_DateEnd.Value = .Value
                End If
            ElseIf .Name = dtpRptSort_AuditTrail_DateEnd.Name Then
                If .Value < dtpRptSort_AuditTrail_DateStart.Value Then
                    dtpRptSort_AuditTrail_DateStart.Value = .Value
                End If
            End If
        End With

    End Sub
    ''' <summary>
    ''' The user range is always applied. The date range is added only when its checkbox is ticked.
    ''' Both branches end with the same ordering.
    ''' </summary>
    Private Sub CreateAuditTrailQuery()

        QueryString = "SELECT SDate AS [sDate], STime AS [sTime], SystemUser, Description, WorkStation, FormName ,Actions" + _
                      " FROM AuditTrail WHERE (SystemUser >= '" + cboRptSort_AuditTrail_UsrStart.Text.Replace("'", "''") + "'" + _
                      " AND SystemUser <= '" + cboRptSort_AuditTrail_UsrEnd.Text.Replace("'", "''") + "')"

        If chkRptSort_AuditTrail_Date.Checked = True Then
            ' Dates are written as eight-digit yyyyMMdd text, so comparing them as strings follows
            ' date order. The format drops the time of day, so both end days are included in full.
            QueryString = QueryString + _
                          " AND (SDate >= '" + dtpRptSort_AuditTrail_DateStart.Value.ToString("yyyyMMdd") + _
                          "' AND SDate <= '" + dtpRptSort_AuditTrail_DateEnd.Value.ToString("yyyyMMdd") + "')" + _
                          " ORDER BY SDate, STime"
        Else
            QueryString = QueryString + " ORDER BY SDate, STime"
        End If

    End Sub

#End Region

#Region " Btn View / Cancel "

    ''' <summary>
    ''' Builds QueryString for the report chosen by SortWhichReport and passes it to the owner. A
    ''' value outside 1 to 14 runs no builder, and whatever QueryString already holds is passed on.
    ''' </summary>
    Private Sub btnRptSort_View_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRptSort_View.Click
        Select Case SortWhichReport
            Case 1 'Door Timer Report
                Call CreateDoorTimerQuery()
            Case 2 'Door Timezone Report
                Call CreateDoorTZQuery()
            Case 3 'Door Access Report
                Call CreateDoorAccQuery()
            Case 4 'Personnel Report
                ' CheckDate runs only for the personnel report, and before its query is built.
                Call CheckDate()
                Call CreatePersonnelQuery()
            Case 5 'Personnel Card Report
                Call CreateCardsQuery()
            Case 6 'Temporary Card Report
                Call CreateTempCardQuery()
            Case 7 'Location Card Report
                Call CreateCardLocQuery()
            Case 8 'System User Report
                Call CreateSysUserReport()
            Case 9 'System Group Report
                Call CreateSysGroupQuery()
            Case 10 'Audit Trail
                Call CreateAuditTrailQuery()
            Case 11 'Reader
                Call CreateReaderQuery()
            Case 12 'Transaction Report
                Call CreateTransQuery()
            Case 13 'APBConfigSetting report
                Call CreateAPBTrans()
            Case 14 'Security Status Report
                Call CreateSecurityStatusQuery()
        End Select

        ' The dialog must be owned by a frmReportViewer. Any other owner, or none, makes the cast
        ' or the RptQuery assignment fail.
        Dim frpv As frmReportViewer = Me.Owner

        frpv.RptQuery = QueryString
        ' Setting DialogResult before Close lets the code that called ShowDialog see OK and read
        ' the new RptQuery.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    ''' <summary>
    ''' Cancel leaves the owner's RptQuery unchanged.
    ''' </summary>
    Private Sub btnRptSort_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRptSort_Cancel.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub


#End Region

#Region " Card Master "

    Private Sub chkRptSort_CardCategory_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRptSort_CardCategory.CheckedChanged

        cboRptSort_CardCategoryS.Enabled = chkRptSort_CardCategory.Checked
        cboRptSort_CardCategoryE.Enabled = chkRptSort_CardCategory.Checked

    End Sub

    Private Sub chkRptSort_LiftAcc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRptSort_LiftAcc.CheckedChanged

        cboRptSort_LiftAccS.Enabled = chkRptSort_LiftAcc.Checked
        cboRptSort_LiftAccE.Enabled = chkRptSort_LiftAcc.Checked


    End Sub

    ''' <summary>
    ''' Lift start/end ordering is kept by list position. The card category combos also raise this
    ''' handler, but their names match no case, so their order is not adjusted here. Because sender
    ''' is used through late binding, a misspelled name would simply match nothing.
    ''' </summary>
    Private Sub cboRptSort_LiftAccS_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRptSort_LiftAccS.SelectedIndexChanged, cboRptSort_LiftAccE.SelectedIndexChanged, cboRptSort_CardCategoryS.SelectedIndexChanged, cboRptSort_CardCategoryE.SelectedIndexChanged

        Select Case sender.name
            Case "cboRptSort_LiftAccS"
                If sender.selectedindex > cboRptSort_LiftAccE.SelectedIndex Then
                    cboRptSort_LiftAccE.SelectedIndex = cboRptSort_LiftAccS.SelectedIndex
                End If
            Case "cboRptSort_LiftAccE"
                If (sender.selectedindex < cboRptSort_LiftAccS.SelectedIndex) Then
                    cboRptSort_LiftAccS.SelectedIndex = cboRptSort_LiftAccE.SelectedIndex

                End If
        End Select
    End Sub

    ''' <summary>
    ''' Loads the lift accessibility tags into the start/end combos but skips a run of floor tags.
    ''' The skipping begins at level nLiftAccCnt + 1, where nLiftAccCnt is 0, or BuildingFloor when
    ''' arrModule contains "Visitor". Example: with a counter of 1 and sorted tags FlrAcc_Level01,
    ''' FlrAcc_Level02, Lobby, the first two are skipped (the counter goes 1, 2, 3) and only Lobby
    ''' is listed.
    ''' </summary>
    Private Sub GetCardLiftAcc()
        Dim nLiftAccCnt As Integer

        Dim gCfg As New LORVARENSecureClientConfig
        ' The client configuration is read from the application's startup folder on every call. It
        ' is used only for BuildingFloor.
        Dim gParam As LORVARENSecureClientConfig.LORVARENCliParam = gCfg.LoadConfigParam(System.Windows.Forms.Application.StartupPath)

        SQL.DBServer = DBPath
        Try
            Dim tblsql As String
            Dim tblResult As ArrayList
            Dim liftAccTag As String

            Try
                tblsql = "SELECT DISTINCT LiftAccTag FROM LiftAccessibility ORDER BY LiftAccTag"
                tblResult = New ArrayList
                If arrModule.IndexOf("Visitor") >= 0 Then
                    nLiftAccCnt = gParam.BuildingFloor

                End If

                ' The counter names the first level to hide. Example: a BuildingFloor of 2 gives
                ' 3, so Level01 and Level02 stay listed.
                nLiftAccCnt = nLiftAccCnt + 1

                cboRptSort_LiftAccS.Items.Clear()
                cboRptSort_LiftAccE.Items.Clear()


                If SQL.ExecuteSQLQuery(tblsql, tblResult) = False Then
                    MsgBox("Unable to retrieve the lift accessibility tag names from the database", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MAIS - Report Sort")
                    LOG.WriteErrLog(0, "frmRptSort - GetCardLiftAcc : Failed to retrieve info from LiftAccessibility table <" & tblsql & ">")
                    Exit Sub
                End If

                If tblResult.Count > 0 Then


                    Dim chkstr() As String
                    Dim nIdxCnt As Integer
                    For nIdxCnt = 0 To tblResult.Count - 1
                        chkstr = Split(tblResult(nIdxCnt), "|")
                        liftAccTag = chkstr(0)

                        ' The level number is padded to two digits by "{0:00}". Skipping only
                        ' continues through consecutive levels. If Level04 is missing, Level05
                        ' does not match "Level04", so it and every later level are listed.
                        If liftAccTag.IndexOf("FlrAcc_Level" + String.Format("{0:00}", nLiftAccCnt)) >= 0 Then
                            nLiftAccCnt = nLiftAccCnt + 1

                        Else
                            cboRptSort_LiftAccS.Items.Add(liftAccTag)
                            cboRptSort_LiftAccE.Items.Add(liftAccTag)

                        End If

                    Next

                    ' The range defaults to the full list. If every tag was skipped, the lists are
                    ' empty, this assignment throws and the Catch logs the error.
                    cboRptSort_LiftAccS.SelectedIndex = 0
                    cboRptSort_LiftAccE.SelectedIndex = cboRptSort_LiftAccE.Items.Count - 1

                End If

            Catch ex As Exception
                LOG.WriteErrLog(0, "frmRptSort - GetCardLiftAcc : " & ex.Message)
            End Try
        Finally
            SQL.Close()
        End Try


    End Sub
#End Region

#Region " Reader "

    ''' <summary>
    ''' Builds the reader report query. The text held in QueryCtrlType_MF must already begin a WHERE
    ''' condition, because checked filters are added after a bare AND.
    ''' </summary>
    Private Sub CreateReaderQuery()

        Dim qString As String
        Dim sCtrlTypeStart, sCtrlTypeEnd As String

        Try
            qString = "SELECT ReaderTag, UnitNo, ControllerType, AreaIn, AreaOut, Description FROM Reader " & QueryCtrlType_MF
            ' The AND joining onto the base condition is added only if at least one reader filter
            ' is ticked. Each later filter adds its own AND when any earlier filter was written.
            If (chkRpt_RdrTag.Checked = True) Or _
               (chkRpt_UnitNo.Checked = True) Or _
               (chkRpt_CtrlType.Checked = True) Or _
               (chkRpt_AreaIn.Checked = True) Or _
               (chkRpt_AreaOut.Checked = True) Then

                qString = qString & " AND "

                If (chkRpt_RdrTag.Checked = True) Then
                    qString = qString & " (ReaderTag >= '" & cbbRpt_RdrTagS.Text.Trim.Replace("'", "''") & _
                                        "' AND ReaderTag <= '" & cbbRpt_RdrTagE.Text.Trim.Replace("'", "''") & "') "
                End If

                If (chkRpt_UnitNo.Checked = True) Then
                    If (chkRpt_RdrTag.Checked = True) Then
                        qString = qString & " AND "
                    End If

                    qString = qString & " (UnitNo >= '" & cbbRpt_UnitNoS.Text.Trim.Replace("'", "''") & _
                                        "' AND UnitNo <= '" & cbbRpt_UnitNoE.Text.Trim.Replace("'", "''") & "') "

                End If

                If (chkRpt_CtrlType.Checked = True) Then

                    ' Controller type bounds come from GetControllerValue on the selected items,
                    ' not from the combo text, and are inserted without quote doubling.
                    sCtrlTypeStart = GetControllerValue(cbbRpt_CtrlTypeS.SelectedItem)
                    sCtrlTypeEnd = GetControllerValue(cbbRpt_CtrlTypeE.SelectedItem)

                    If (chkRpt_RdrTag.Checked = True) Or _
                        (chkRpt_UnitNo.Checked = True) Then
                        ' No leading space is needed here, because every earlier clause ends with
                        ' a space.
                        qString = qString & "AND "

                    End If


                    qString = qString & " (ControllerType >= '" & sCtrlTypeStart & _
                                        "' AND ControllerType <= '" & sCtrlTypeEnd & "') "

                End If

                If (chkRpt_AreaIn.Checked = True) Then
                    If (chkRpt_RdrTag.Checked = True) Or _
                       (chkRpt_UnitNo.Checked = True) Or _
                       (chkRpt_CtrlType.Checked = True) Then
                        qString = qString & "AND "
                    End If

                    qString = qString & " (AreaIn >= '" & cbbRpt_AreaInS.Text.Trim.Replace("'", "''") & _
                                        "' AND AreaIn <= '" & cbbRpt_AreaInE.Text.Trim.Replace("'", "''") & "') "

                End If

                If (chkRpt_AreaOut.Checked = True) Then
                    If (chkRpt_RdrTag.Checked = True) Or _
                       (chkRpt_UnitNo.Checked = True) Or _
                       (chkRpt_CtrlType.Checked = True) Or _
                       (chkRpt_AreaIn.Checked = True) Then
                        qString = qString & " AND "
                    End If

                    qString = qString & " (AreaOut >= '" & cbbRpt_AreaOutS.Text.Trim.Replace("'", "''") & _
                                        "' AND AreaOut <= '" & cbbRpt_AreaOutE.Text.Trim.Replace("'", "''") & "') "
                End If

            End If

            Dim qStrPart2 As String = Nothing

            ' Sort choices 0 to 4 map to a column. Any other index, including -1, leaves qStrPart2
            ' as Nothing. Concatenating Nothing adds no text, so the query has no ORDER BY.
            Select Case cbbRpt_SortRdr.SelectedIndex

                Case 0
                    qStrPart2 = " ORDER BY ReaderTag"

                Case 1
                    qStrPart2 = " ORDER BY UnitNo"

                Case 2
                    qStrPart2 = " ORDER BY ControllerType"

                Case 3
                    qStrPart2 = " ORDER BY AreaIn"

                Case 4
                    qStrPart2 = " ORDER BY AreaOut"

            End Select

            ' QueryString is set only when no exception occurs. After a logged failure it keeps
            ' its previous value, which the View button still passes on.
            QueryString = qString & qStrPart2

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmRptSort - CreateReaderQuery : " & ex.Message)
        End Try

    End Sub

    Private Sub chkRpt_RdrTag_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRpt_RdrTag.CheckedChanged

        cbbRpt_RdrTagS.Enabled = chkRpt_RdrTag.Checked
        cbbRpt_RdrTagE.Enabled = chkRpt_RdrTag.Checked

    End Sub

    Private Sub chkRpt_UnitNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRpt_UnitNo.CheckedChanged

        cbbRpt_UnitNoS.Enabled = chkRpt_UnitNo.Checked
        cbbRpt_UnitNoE.Enabled = chkRpt_UnitNo.Checked

    End Sub

    Private Sub chkRpt_CtrlType_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRpt_CtrlType.CheckedChanged

        cbbRpt_CtrlTypeS.Enabled = chkRpt_CtrlType.Checked
        cbbRpt_CtrlTypeE.Enabled = chkRpt_CtrlType.Checked

    End Sub

    Private Sub chkRpt_AreaIn_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRpt_AreaIn.CheckedChanged

        cbbRpt_AreaInS.Enabled = chkRpt_AreaIn.Checked
        cbbRpt_AreaInE.Enabled = chkRpt_AreaIn.Checked

    End Sub

    Private Sub chkRpt_AreaOut_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRpt_AreaOut.CheckedChanged

        cbbRpt_AreaOutS.Enabled = chkRpt_AreaOut.Checked
        cbbRpt_AreaOutE.Enabled = chkRpt_AreaOut.Checked

    End Sub

    ''' <summary>
    ''' One handler enforces start-before-end by list position for all five reader filter pairs.
    ''' Each case moves only the partner combo, and only when the order is broken.
    ''' </summary>
    Private Sub cbbRpt_RdrTagS_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbbRpt_RdrTagS.SelectedIndexChanged, cbbRpt_RdrTagE.SelectedIndexChanged, cbbRpt_UnitNoS.SelectedIndexChanged, cbbRpt_UnitNoE.SelectedIndexChanged, cbbRpt_CtrlTypeS.SelectedIndexChanged, cbbRpt_CtrlTypeE.SelectedIndexChanged, cbbRpt_AreaInS.SelectedIndexChanged, cbbRpt_AreaInE.SelectedIndexChanged, cbbRpt_AreaOutS.SelectedIndexChanged, cbbRpt_AreaOutE.SelectedIndexChanged

        Select Case sender.name

            Case "cbbRpt_RdrTagS"   'Start Reader Tag

                If cbbRpt_RdrTagS.SelectedIndex > cbbRpt_RdrTagE.SelectedIndex Then
                    cbbRpt_RdrTagE.SelectedIndex = cbbRpt_RdrTagS.SelectedIndex
                End If

            Case "cbbRpt_RdrTagE"   'Stop Reader Tag

                If cbbRpt_RdrTagE.SelectedIndex < cbbRpt_RdrTagS.SelectedIndex Then
                    cbbRpt_RdrTagS.SelectedIndex = cbbRpt_RdrTagE.SelectedIndex
                End If

            Case "cbbRpt_UnitNoS"   'Start Unit No.

                If cbbRpt_UnitNoS.SelectedIndex > cbbRpt_UnitNoE.SelectedIndex Then
                    cbbRpt_UnitNoE.SelectedIndex = cbbRpt_UnitNoS.SelectedIndex
                End If

            Case "cbbRpt_UnitNoE"   'End Unit No.

                If cbbRpt_UnitNoE.SelectedIndex < cbbRpt_UnitNoS.SelectedIndex Then
                    cbbRpt_UnitNoS.SelectedIndex = cbbRpt_UnitNoE.SelectedIndex
                End If

            Case "cbbRpt_CtrlTypeS" 'Start Controller Type

                If cbbRpt_CtrlTypeS.SelectedIndex > cbbRpt_CtrlTypeE.SelectedIndex Then
                    cbbRpt_CtrlTypeE.SelectedIndex = cbbRpt_CtrlTypeS.SelectedIndex
                End If

            Case "cbbRpt_CtrlTypeE" 'End Controller Type

                If cbbRpt_CtrlTypeE.SelectedIndex < cbbRpt_CtrlTypeS.SelectedIndex Then
                    cbbRpt_CtrlTypeS.SelectedIndex = cbbRpt_CtrlTypeE.SelectedIndex
                End If

            Case "cbbRpt_AreaInS"   'Start Area In

                If cbbRpt_AreaInS.SelectedIndex > cbbRpt_AreaInE.SelectedIndex Then
                    cbbRpt_AreaInE.SelectedIndex = cbbRpt_AreaInS.SelectedIndex
                End If

            Case "cbbRpt_AreaInE"   'End Area In

                If cbbRpt_AreaInE.SelectedIndex < cbbRpt_AreaInS.SelectedIndex Then
                    cbbRpt_AreaInS.SelectedIndex = cbbRpt_AreaInE.SelectedIndex
                End If

            Case "cbbRpt_AreaOutS"  'Start Area Out

                If cbbRpt_AreaOutS.SelectedIndex > cbbRpt_AreaOutE.SelectedIndex Then
                    cbbRpt_AreaOutE.SelectedIndex = cbbRpt_AreaOutS.SelectedIndex
                End If

            Case "cbbRpt_AreaOutE"  'End Area Out

                If cbbRpt_AreaOutE.SelectedIndex < cbbRpt_AreaOutS.SelectedIndex Then
                    cbbRpt_AreaOutS.SelectedIndex = cbbRpt_AreaOutE.SelectedIndex
                End If

        End Select

    End Sub


#End Region


End Class
