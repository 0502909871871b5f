' Fills the car park report form's selection lists from the database and turns the user's choices
' into SQL text for a card report or an activity report. Each Populate method opens a clsDatabase
' connection on DBPath and queries one column. It loads the values into paired start/end combo
' boxes and enables the matching filter checkbox only when values exist. PopulateControls runs
' these loaders in sequence. CheckedChanged handlers enable each start/end pair with its checkbox,
' and the SelectedIndexChanged/ValueChanged handlers keep each card report start value at or
' before its end. CreateCardReport and CreateActivityReport read those controls and store the
' finished SELECT in the shared QueryString rather than returning it.
Imports clsDB
Imports clsLogs.clsLogs
Imports Microsoft.Reporting.WinForms

Imports frmExtension.clsGlobals

Partial Public Class fCPark
    Inherits System.Windows.Forms.Form

#Region "Initialize"
    ' <summary>
    ' Populate Device Tag (Car Park Controller Tag)
    ' </summary>
    Private Sub PopulateDeviceTag()
        ' Loads distinct controller tags from Reader into both activity report tag combos. On
        ' query failure it shows a message, logs the SQL and leaves both combos empty; any
        ' exception is only logged.
        Dim objSQL As New clsDatabase
        objSQL.DBServer = DBPath

        Dim sqlstring As String
        Dim records As ArrayList
        Dim temp() As String
        Try
            ' The two filter fragments are appended as they stand, joined by AND, so
            ' QueryCtrlType_MF has to supply the WHERE keyword for this text to form a valid
            ' statement.
            sqlstring = "SELECT DISTINCT ReaderTag FROM Reader " & _
                        QueryCtrlType_MF & " AND " & _
                        QueryCtrlType_CP & _
                        " ORDER BY ReaderTag"

            records = New ArrayList
            ' Clearing both lists before the query means a failed refresh leaves them empty rather
            ' than showing the previous tags.
            cboCPRpt_ActSelect_STag.Items.Clear()
            cboCPRpt_ActSelect_ETag.Items.Clear()

            If Not objSQL.ExecuteSQLQuery(sqlstring, records) Then
                MsgBox("Unable to retrieve the car park controllers from database", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(ErrorLogType.SysErrLog, "fCPark - PopulateDeviceTag : " & _
                                 "Failed to retrieve info from Reader table <" & sqlstring & ">")
                Exit Sub
            End If
            If records.Count > 0 Then
                Dim strtag(records.Count - 1) As String
                For i As Integer = 0 To records.Count - 1
                    ' Each record arrives as a '|'-delimited string; only the first field, the
                    ' tag, is kept and trimmed, e.g. 'CP01 |' becomes 'CP01'.
                    temp = Split(records.Item(i), "|")
                    strtag(i) = temp(0).Trim
                Next
                ' Both combos receive the same array, so a given index names the same tag in each.
                cboCPRpt_ActSelect_STag.Items.AddRange(strtag)
                cboCPRpt_ActSelect_ETag.Items.AddRange(strtag)
                ' Start and end both begin at the first tag, so with the tag filter switched on
                ' the default range covers only that one tag.
                cboCPRpt_ActSelect_STag.SelectedIndex = 0
                cboCPRpt_ActSelect_ETag.SelectedIndex = 0
                chkCPRpt_ActSelect_Tag.Enabled = True
            Else
                ' With no tags the checkbox is disabled, so the tag range cannot be switched on
                ' over empty lists.
                chkCPRpt_ActSelect_Tag.Enabled = False
            End If

        Catch Ex As Exception
            LOG.WriteErrLog(ErrorLogType.SysErrLog, "fCPark - PopulateDeviceTag : " & Ex.Message)
        End Try
    End Sub

    ' <summary>
    ' Populate car park card information
    ' </summary>
    Private Sub PopulateCarParkCard()
        ' Loads distinct card numbers from CP_Card into four combos: the card report start/end
        ' pair and the activity report start/end pair.
        Dim objSQL As New clsDatabase
        objSQL.DBServer = DBPath

        Dim sqlstring As String
        Dim records As ArrayList
        Dim temp() As String

        Try
            sqlstring = "SELECT DISTINCT CardNo FROM CP_Card ORDER BY CardNo"
            records = New ArrayList
            cboCPRpt_CardRpt_SCardNo.Items.Clear()
            cboCPRpt_CardRpt_ECardNo.Items.Clear()
            cboCPRpt_SCardNo.Items.Clear()
            cboCPRpt_ECardNo.Items.Clear()

            If Not SQL.ExecuteSQLQuery(sqlstring, records) Then
                MsgBox("Unable to retrieve the car park card no from the database", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(ErrorLogType.SysErrLog, "fCPark - PopulateCarParkCard : " & _
                                 "Failed to retrieve info from CP_Card <" & sqlstring & ">")
                Exit Sub
            End If
            If records.Count > 0 Then
                ' The array is sized to the row count, e.g. 3 rows give indices 0 to 2.
                Dim strCard(records.Count - 1) As String

                For i As Integer = 0 To records.Count - 1
                    temp = Split(records.Item(i), "|")
                    strCard(i) = temp(0).Trim
                Next
                cboCPRpt_CardRpt_SCardNo.Items.AddRange(strCard)
                cboCPRpt_CardRpt_ECardNo.Items.AddRange(strCard)
                cboCPRpt_SCardNo.Items.AddRange(strCard)
                cboCPRpt_ECardNo.Items.AddRange(strCard)
                ' Setting the card report start to 0 fires CardNo_SelectedIndexChanged while the
                ' end combo is still at -1, which pulls the end to 0. The following lines then
                ' move the end to the last card, so the default range spans every card.
                cboCPRpt_CardRpt_SCardNo.SelectedIndex = 0
                cboCPRpt_CardRpt_ECardNo.SelectedIndex = records.Count - 1
                cboCPRpt_SCardNo.SelectedIndex = 0
                cboCPRpt_ECardNo.SelectedIndex = records.Count - 1

                ' Both card-number checkboxes are enabled only when at least one card exists.
                chkCPRpt_CardRpt_CardNo.Enabled = True
                chkCPRpt_CardNo.Enabled = True
            Else
                chkCPRpt_CardRpt_CardNo.Enabled = False
                chkCPRpt_CardNo.Enabled = False
            End If
        Catch Ex As Exception
            LOG.WriteErrLog(ErrorLogType.SysErrLog, "fCPark - PopulateCarParkCard : " & Ex.Message)
        Finally
            ' Closing in Finally releases the connection on the failure exit and after an
            ' exception as well as on success.
            objSQL.Close()
        End Try
    End Sub
    ' <summary>
    ' Populate car park card holder name
    ' </summary>
    Private Sub PopulateCarParkName()
        ' Loads distinct names of personnel who hold a car park card, found by joining CP_Card to
        ' Cards on CardNo and Cards to Personnel on StaffNo. Cards without a matching Cards or
        ' Personnel row contribute no name.
        Dim objSQL As New clsDatabase
        objSQL.DBServer = DBPath

        Dim sqlstring As String
        Dim records As ArrayList
        Dim temp() As String

        Try
            sqlstring = "SELECT DISTINCT Personnel.Name FROM CP_Card " & _
                        "INNER JOIN Cards ON CP_Card.CardNo = Cards.CardNo " & _
                        "INNER JOIN Personnel ON Cards.StaffNo = Personnel.StaffNo ORDER BY Personnel.Name"
            records = New ArrayList
            cboCPRpt_CardRpt_SName.Items.Clear()
            cboCPRpt_CardRpt_EName.Items.Clear()
            cboCPRpt_SName.Items.Clear()
            cboCPRpt_EName.Items.Clear()

            If Not objSQL.ExecuteSQLQuery(sqlstring, records) Then
                MsgBox("Unable to retrieve name for the car park user from the database", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(ErrorLogType.SysErrLog, "fCPark - PopulateCarkName : " & _
                                 "Failed to retrieve info from CP_Card <" & sqlstring & ">")
                Exit Sub
            End If
            If records.Count > 0 Then
                ' Names are added one at a time to all four combos in query order, so the same
                ' index gives the same name in each list.
                For i As Integer = 0 To records.Count - 1
                    temp = Split(records.Item(i), "|")
                    cboCPRpt_CardRpt_SName.Items.Add(Trim(temp(0)))
                    cboCPRpt_CardRpt_EName.Items.Add(Trim(temp(0)))
                    cboCPRpt_SName.Items.Add(Trim(temp(0)))
                    cboCPRpt_EName.Items.Add(Trim(temp(0)))
                Next
                ' As with card numbers, the card report start is set first. Its change handler
                ' pulls the end to index 0, and the end is then moved to the last name.
                cboCPRpt_CardRpt_SName.SelectedIndex = 0

                cboCPRpt_SName.SelectedIndex = 0
                cboCPRpt_CardRpt_EName.SelectedIndex = cboCPRpt_CardRpt_EName.Items.Count - 1

                cboCPRpt_EName.SelectedIndex = cboCPRpt_EName.Items.Count - 1

                chkCPRpt_CardRpt_Name.Enabled = True
                chkCPRpt_Name.Enabled = True
            Else
                chkCPRpt_CardRpt_Name.Enabled = False
                chkCPRpt_Name.Enabled = False
            End If
        Catch Ex As Exception
            LOG.WriteErrLog(ErrorLogType.SysErrLog, "fCPark - PopulateCarParkName : " & Ex.Message)
        Finally
            objSQL.Close()
        End Try
    End Sub

    ' <summary>
    ' Populate department information
    ' </summary>
    Private Sub PopulateDept()
        ' Loads distinct department descriptions that have at least one Personnel row, via the
        ' inner join on DeptTag, into the card report department pair only.
        Dim objSQL As New clsDatabase
        objSQL.DBServer = DBPath

        Dim sqlstring As String
        Dim records As ArrayList
        Dim temp() As String
        Try

            sqlstring = "SELECT DISTINCT DeptDesc FROM Department " & _
                        "INNER JOIN Personnel ON Department.DeptTag = Personnel.DeptTag ORDER BY DeptDesc"
            records = New ArrayList
            cboCPRpt_CardRpt_SDept.Items.Clear()
            cboCPRpt_CardRpt_EDept.Items.Clear()

            If Not objSQL.ExecuteSQLQuery(sqlstring, records) Then
                MsgBox("Unable to retrieve department information from that database", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(ErrorLogType.SysErrLog, "fCPark - PopuateDept : " & _
                                 "Failed to retrieve info from department table <" & sqlstring & ">")
                Exit Sub
            End If
            If records.Count > 0 Then
                For i As Integer = 0 To records.Count - 1
                    temp = Split(records.Item(i), "|")
                    cboCPRpt_CardRpt_SDept.Items.Add(Trim(temp(0)))
                    cboCPRpt_CardRpt_EDept.Items.Add(Trim(temp(0)))
                Next
                cboCPRpt_CardRpt_SDept.SelectedIndex = 0
                ' The end defaults to the last department so the initial range covers the whole
                ' list.
                cboCPRpt_CardRpt_EDept.SelectedIndex = cboCPRpt_CardRpt_EDept.Items.Count - 1
                chkCPRpt_CardRpt_Dept.Enabled = True
            Else
                chkCPRpt_CardRpt_Dept.Enabled = False
            End If
        Catch Ex As Exception
            LOG.WriteErrLog(ErrorLogType.SysErrLog, "fCPark - PopulateDept : " & Ex.Message)
        Finally
            objSQL.Close()
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Runs the four loaders in turn. Each one catches and logs its own errors and returns, so a
    ''' failure in one list does not stop the later ones.
    ''' </summary>
    Private Sub PopulateControls()
        PopulateDeviceTag()
        PopulateCarParkCard()
        PopulateCarParkName()
        PopulateDept()
    End Sub

#Region "OnCheckedChange"

    ''' <summary>
    ''' Each CheckedChanged handler enables or disables the start/end pair tied to its checkbox. An
    ''' unchecked filter therefore cannot be edited, and the report builders skip it because they
    ''' test Checked.
    ''' </summary>
    Private Sub chkCPRpt_CardRpt_CardNo_CheckedChanged(ByVal sender As System.Object, _
                                           ByVal e As System.EventArgs) Handles chkCPRpt_CardRpt_CardNo.CheckedChanged
        cboCPRpt_CardRpt_SCardNo.Enabled = chkCPRpt_CardRpt_CardNo.Checked
        cboCPRpt_CardRpt_ECardNo.Enabled = chkCPRpt_CardRpt_CardNo.Checked
    End Sub

    Private Sub chkCPRpt_CardRpt_Name_CheckedChanged(ByVal sender As System.Object, _
                                                     ByVal e As System.EventArgs) Handles chkCPRpt_CardRpt_Name.CheckedChanged
        cboCPRpt_CardRpt_SName.Enabled = chkCPRpt_CardRpt_Name.Checked
        cboCPRpt_CardRpt_EName.Enabled = chkCPRpt_CardRpt_Name.Checked
    End Sub

    Private Sub chkCPRpt_CardRpt_Dept_CheckedChanged(ByVal sender As System.Object, _
                                                     ByVal e As System.EventArgs) Handles chkCPRpt_CardRpt_Dept.CheckedChanged
        cboCPRpt_CardRpt_SDept.Enabled = chkCPRpt_CardRpt_Dept.Checked
        cboCPRpt_CardRpt_EDept.Enabled = chkCPRpt_CardRpt_Dept.Checked
    End Sub

    ''' <summary>
    ''' The start-date, expiry-date, activity time and activity tag pairs follow the same enable
    ''' rule.
    ''' </summary>
    Private Sub chkCPRpt_CardRpt_SDate_CheckedChanged(ByVal sender As System.Object, _
                                                      ByVal e As System.EventArgs) Handles chkCPRpt_CardRpt_SDate.CheckedChanged
        dtpCPRpt_CardRpt_SSDate.Enabled = chkCPRpt_CardRpt_SDate.Checked
        dtpCPRpt_CardRpt_ESDate.Enabled = chkCPRpt_CardRpt_SDate.Checked
    End Sub

    Private Sub chkCPRpt_CardRpt_EDate_CheckedChanged(ByVal sender As System.Object, _
                                                      ByVal e As System.EventArgs) Handles chkCPRpt_CardRpt_EDate.CheckedChanged
        dtpCPRpt_CardRpt_SExpDate.Enabled = chkCPRpt_CardRpt_EDate.Checked
        dtpCPRpt_CardRpt_EExpDate.Enabled = chkCPRpt_CardRpt_EDate.Checked
    End Sub

    Private Sub chkCPRpt_ActSelect_Time_CheckedChanged(ByVal sender As System.Object, _
                                                       ByVal e As System.EventArgs) Handles chkCPRpt_ActSelect_Time.CheckedChanged
        dtpCPRpt_ActSelect_STime.Enabled = chkCPRpt_ActSelect_Time.Checked
        dtpCPRpt_ActSelect_ETime.Enabled = chkCPRpt_ActSelect_Time.Checked
    End Sub

    Private Sub chkCPRpt_ActSelect_Tag_CheckedChanged(ByVal sender As System.Object, _
                                                      ByVal e As System.EventArgs) Handles chkCPRpt_ActSelect_Tag.CheckedChanged
        cboCPRpt_ActSelect_STag.Enabled = chkCPRpt_ActSelect_Tag.Checked
        cboCPRpt_ActSelect_ETag.Enabled = chkCPRpt_ActSelect_Tag.Checked
    End Sub

#End Region

#Region "Create Car Park Report"

    ''' <summary>
    ''' Builds the card report SELECT joining CP_Card, Cards, Personnel and Department, and adds a
    ''' WHERE clause from whichever of the five filter checkboxes are ticked. Because all joins are
    ''' inner, cards lacking any of those related rows never appear.
    ''' </summary>
    Private Sub CreateCardReport()
        Try
            Dim strsql As String
            strsql = "SELECT CP_Card.CardNo, CP_Card.StartDate, CP_Card.ExpiryDate, " & _
                     "CP_Card.Car1, CP_Card.Car2, CP_Card.Car3, CP_Card.ParkingLotNo, " & _
                     "CP_Card.Description, " & _
                     " Personnel.Name, Department.DeptDesc, Cards.AccTag FROM CP_Card" & _
                     " INNER JOIN Cards ON" & _
                     " CP_Card.CardNo = Cards.CardNo INNER JOIN Personnel ON" & _
                     " Cards.StaffNo = Personnel.StaffNo INNER JOIN Department ON" & _
                     " Personnel.DeptTag = Department.DeptTag"

            ' With no filter ticked the base query is used unchanged, listing every card.
            If Not chkCPRpt_CardRpt_CardNo.Checked And _
               Not chkCPRpt_CardRpt_Name.Checked And _
               Not chkCPRpt_CardRpt_Dept.Checked And _
               Not chkCPRpt_CardRpt_SDate.Checked And _
               Not chkCPRpt_CardRpt_EDate.Checked Then

                QueryString = strsql
            Else
                ' Reaching this branch means at least one box is ticked, so WHERE is added here in
                ' every case.
                If chkCPRpt_CardRpt_CardNo.Checked Or _
                   chkCPRpt_CardRpt_Name.Checked Or _
                   chkCPRpt_CardRpt_Dept.Checked Or _
                   chkCPRpt_CardRpt_SDate.Checked Or _
                   chkCPRpt_CardRpt_EDate.Checked Then strsql = strsql & " WHERE"

                ' Each filter is a closed range (>= start AND <= end) over quoted literals with
                ' single quotes doubled, so a value such as O'Brien becomes O''Brien inside the
                ' SQL text.
                If chkCPRpt_CardRpt_CardNo.Checked Then
                    strsql = strsql & " (CP_Card.CardNo >= '" & Replace(cboCPRpt_CardRpt_SCardNo.Text, "'", "''") & _
                             "' AND CP_Card.CardNo <= '" & Replace(cboCPRpt_CardRpt_ECardNo.Text, "'", "''") & "')"
                End If

                If chkCPRpt_CardRpt_Name.Checked Then
                    ' A filter gets an AND prefix only if an earlier filter in this fixed order
                    ' was ticked. For example, with Name and Start Date ticked the text becomes
                    ' WHERE (Personnel.Name ...) AND (CP_Card.StartDate ...).
                    If chkCPRpt_CardRpt_CardNo.Checked Then strsql = strsql & " AND "
                    strsql = strsql & " (Personnel.Name >= '" & Replace(cboCPRpt_CardRpt_SName.Text, "'", "''") & _
                             "' AND Personnel.Name <= '" & Replace(cboCPRpt_CardRpt_EName.Text, "'", "''") & "')"
                End If

                If chkCPRpt_CardRpt_Dept.Checked Then
                    If chkCPRpt_CardRpt_CardNo.Checked Or _
                       chkCPRpt_CardRpt_Name.Checked Then strsql = strsql & " AND "
                    strsql = strsql & " (Department.DeptDesc >= '" & Replace(cboCPRpt_CardRpt_SDept.Text, "'", "''") & _
                             "' AND Department.DeptDesc <= '" & Replace(cboCPRpt_CardRpt_EDept.Text, "'", "''") & "')"
                End If

                If chkCPRpt_CardRpt_SDate.Checked Then
                    If chkCPRpt_CardRpt_CardNo.Checked Or _
                        chkCPRpt_CardRpt_Name.Checked Or _
                        chkCPRpt_CardRpt_Dept.Checked Then strsql = strsql & " AND "
                    ' Dates are written as eight-digit yyyyMMdd text, so year, month and day sort
                    ' in that order as text, and the picker's time part is dropped.
                    strsql = strsql & " (CP_Card.StartDate >= '" & dtpCPRpt_CardRpt_SSDate.Value.ToString("yyyyMMdd") & _
                        "' AND CP_Card.StartDate <= '" & dtpCPRpt_CardRpt_ESDate.Value.ToString("yyyyMMdd") & "')"
                End If

                If chkCPRpt_CardRpt_EDate.Checked Then
                    If chkCPRpt_CardRpt_CardNo.Checked Or _
                       chkCPRpt_CardRpt_Name.Checked Or _
                       chkCPRpt_CardRpt_Dept.Checked Or _
                       chkCPRpt_CardRpt_SDate.Checked Then strsql = strsql & " AND "
                    ' Expiry dates use the same yyyyMMdd form and are joined with AND to any
                    ' earlier filter.
                    strsql = strsql & " (CP_Card.ExpiryDate >= '" & dtpCPRpt_CardRpt_SExpDate.Value.ToString("yyyyMMdd") & _
                              "' AND CP_Card.ExpiryDate <= '" & dtpCPRpt_CardRpt_EExpDate.Value.ToString("yyyyMMdd") & "')"
                End If

                QueryString = strsql
            End If
            ' ORDER BY is appended after both branches, so the card report is always sorted by
            ' card number.
            QueryString = QueryString & " ORDER BY CP_Card.CardNo"

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLogType.SysErrLog, "fCPark - CreateCardReport : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the activity report query over TransRecord and stores it in QueryString. The query is
    ''' always limited by QueryDevType_CP and the selected date range, then narrowed by the optional
    ''' time, device tag, card and name filters.
    ''' </summary>
    Private Sub CreateActivityReport()
        Dim strsql As String

        Try

            ' TransUser is selected twice, the second copy aliased StaffNo, so the report receives
            ' the user value under both column names.
            strsql = "SELECT TransDate, TransTime, DevTag, TransCode, TransData, TransUser, TransUser as [StaffNo], TransTSecond " & _
                     "FROM TransRecord " & _
                     "WHERE " & QueryDevType_CP & _
                     " AND (TransDate >= '" & dtpCPRpt_ActSelect_SDate.Value.ToString("yyyyMMdd") & _
                     "' AND TransDate <= '" & dtpCPRpt_ActSelect_EDate.Value.ToString("yyyyMMdd") & "')"

            If chkCPRpt_ActSelect_Time.Checked Then
                ' Times are compared as four-digit HHmm text, e.g. 08:30 becomes '0830'. Because
                ' this is ANDed with the date range, the window applies on each day in it rather
                ' than as one continuous span.
                strsql = strsql & " AND (TransTime >= '" & dtpCPRpt_ActSelect_STime.Value.ToString("HHmm") & _
                         "' AND TransTime <= '" & dtpCPRpt_ActSelect_ETime.Value.ToString("HHmm") & "')"
            End If

            If chkCPRpt_ActSelect_Tag.Checked Then
                strsql = strsql & " AND (DevTag >= '" & Replace(cboCPRpt_ActSelect_STag.Text, "'", "''") & _
                         "' AND DevTag <= '" & Replace(cboCPRpt_ActSelect_ETag.Text, "'", "''") & "')"
            End If

            ' Card numbers are matched against TransData, with the combo text trimmed before
            ' quoting.
            If chkCPRpt_CardNo.Checked Then
                strsql = strsql & " AND (TransData >= '" & Replace(cboCPRpt_SCardNo.Text.Trim, "'", "''") & _
                         "' AND TransData <= '" & Replace(cboCPRpt_ECardNo.Text.Trim, "'", "''") & "') "
            End If

            ' Each selected name is passed to GetStfNo, and the result is compared with TransUser.
            ' The range is written in both directions, so it matches whether the start name's
            ' value sorts before or after the end name's; e.g. values 200 and 100 still match 150.
            If chkCPRpt_Name.Checked Then
                ' find out the value
                strsql = strsql & " AND ((TransUser >= '" & Replace(GetStfNo(cboCPRpt_SName.Text.Trim), "'", "''") & _
                         "' AND TransUser <= '" & Replace(GetStfNo(cboCPRpt_EName.Text.Trim), "'", "''") & "')" & _
                         " OR (TransUser >= '" & Replace(GetStfNo(cboCPRpt_EName.Text.Trim), "'", "''") & _
                         "' AND TransUser <= '" & Replace(GetStfNo(cboCPRpt_SName.Text.Trim), "'", "''") & "'))  "
            End If

            ' Sorted by date, then time, then TransTSecond, which orders records that share a date
            ' and an HHmm time.
            QueryString = strsql & " ORDER BY TransDate, TransTime, TransTSecond"
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLogType.SysErrLog, "fCPark - CreateActivityReport : " & ex.Message)
        End Try
    End Sub

#End Region

#Region "Selected Index Changed"

    ''' <summary>
    ''' Keeps the card report start index at or below the end index. Moving the start past the end
    ''' drags the end along, and moving the end before the start drags the start back. Both lists
    ''' hold the same items in the same order, so index order is list order.
    ''' </summary>
    Private Sub CardNo_SelectedIndexChanged(ByVal sender As System.Object, _
                                                 ByVal e As System.EventArgs) Handles cboCPRpt_CardRpt_SCardNo.SelectedIndexChanged, cboCPRpt_CardRpt_ECardNo.SelectedIndexChanged
        Dim obj As ComboBox
        obj = CType(sender, ComboBox)
        With obj
            If .Name = cboCPRpt_CardRpt_SCardNo.Name Then
                ' Setting the other combo raises this handler again for it, but the condition is
                ' then already met, so it stops after one step. For example, start 5 and end 3
                ' sets the end to 5, and the re-entry sees 5 < 5 as false.
                If .SelectedIndex > cboCPRpt_CardRpt_ECardNo.SelectedIndex Then
                    cboCPRpt_CardRpt_ECardNo.SelectedIndex = .SelectedIndex
                End If
            ElseIf .Name = cboCPRpt_CardRpt_ECardNo.Name Then
                If .SelectedIndex < cboCPRpt_CardRpt_SCardNo.SelectedIndex Then
                    cboCPRpt_CardRpt_SCardNo.SelectedIndex = .SelectedIndex
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Applies the same index rule to the card report name pair.
    ''' </summary>
    Private Sub Name_SelectedIndexChanged(ByVal sender As System.Object, _
                                                     ByVal e As System.EventArgs) Handles cboCPRpt_CardRpt_SName.SelectedIndexChanged, cboCPRpt_CardRpt_EName.SelectedIndexChanged
        Dim obj As ComboBox
        obj = CType(sender, ComboBox)
        With obj
            If .Name = cboCPRpt_CardRpt_SName.Name Then
                If .SelectedIndex > cboCPRpt_CardRpt_EName.SelectedIndex Then
                    cboCPRpt_CardRpt_EName.SelectedIndex = .SelectedIndex
                End If
            ElseIf .Name = cboCPRpt_CardRpt_EName.Name Then
                If .SelectedIndex < cboCPRpt_CardRpt_SName.SelectedIndex Then
                    cboCPRpt_CardRpt_SName.SelectedIndex = .SelectedIndex
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Applies the same index rule to the department pair.
    ''' </summary>
    Private Sub Dept_SelectedIndexChanged(ByVal sender As System.Object, _
                                                     ByVal e As System.EventArgs) Handles cboCPRpt_CardRpt_SDept.SelectedIndexChanged, cboCPRpt_CardRpt_EDept.SelectedIndexChanged
        Dim obj As ComboBox
        obj = CType(sender, ComboBox)
        With obj
            If .Name = cboCPRpt_CardRpt_SDept.Name Then
                If .SelectedIndex > cboCPRpt_CardRpt_EDept.SelectedIndex Then
                    cboCPRpt_CardRpt_EDept.SelectedIndex = .SelectedIndex
                End If
            ElseIf .Name = cboCPRpt_CardRpt_EDept.Name Then
                If .SelectedIndex < cboCPRpt_CardRpt_SDept.SelectedIndex Then
                    cboCPRpt_CardRpt_SDept.SelectedIndex = .SelectedIndex
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Keeps the start-date range ordered by value rather than index. A start later than the end
    ''' moves the end to it, and an end earlier than the start moves the start to it.
    ''' </summary>
    Private Sub SDate_ValueChanged(ByVal sender As System.Object, _
                                              ByVal e As System.EventArgs) Handles dtpCPRpt_CardRpt_SSDate.ValueChanged, dtpCPRpt_CardRpt_ESDate.ValueChanged
        Dim obj As DateTimePicker
        obj = CType(sender, DateTimePicker)
        With obj
            If .Name = dtpCPRpt_CardRpt_SSDate.Name Then
                If .Value > dtpCPRpt_CardRpt_ESDate.Value Then
                    dtpCPRpt_CardRpt_ESDate.Value = .Value
                End If
            ElseIf .Name = dtpCPRpt_CardRpt_ESDate.Name Then
                If .Value < dtpCPRpt_CardRpt_SSDate.Value Then
                    dtpCPRpt_CardRpt_SSDate.Value = .Value
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Applies the same rule to the expiry-date pair. The reassignment raises ValueChanged once
    ''' more, which then finds the two values equal and changes nothing.
    ''' </summary>
    Private Sub SExpDate_ValueChanged(ByVal sender As System.Object, _
                                      ByVal e As System.EventArgs) Handles dtpCPRpt_CardRpt_SExpDate.ValueChanged, dtpCPRpt_CardRpt_EExpDate.ValueChanged
        Dim obj As DateTimePicker
        obj = CType(sender, DateTimePicker)
        With obj
            If .Name = dtpCPRpt_CardRpt_SExpDate.Name Then
                If .Value > dtpCPRpt_CardRpt_EExpDate.Value Then
                    dtpCPRpt_CardRpt_EExpDate.Value = .Value
                End If
            ElseIf .Name = dtpCPRpt_CardRpt_EExpDate.Name Then
                If .Value < dtpCPRpt_CardRpt_SExpDate.Value Then
                    dtpCPRpt_CardRpt_SExpDate.Value = .Value
                End If
            End If
        End With
    End Sub

#End Region

    ''' <summary>
    ''' Calls three loaders for the incomplete-process screen in order, then resets it. The first
    ''' sort option is selected, the sort, staff and card filters are unticked, and the incomplete
    ''' status radio is chosen.
    ''' </summary>
    Private Sub GetCP_IncompProcData()
        GetCP_InCompProcDataStaffNo()
        GetCP_InCompProcDataCardNo()
        GetCP_InCompProcDataStatus()

        ' Setting SelectedIndex to 0 needs the sort combo to hold at least one item, otherwise
        ' WinForms throws.
        cboCP_IncompProcData_Sort_By.SelectedIndex = 0
        chkCP_IncompProcData_Sort_By.Checked = False
        chkCP_IncompProcData_StaffNo.Checked = False
        chkCP_IncompProcData_CardNo.Checked = False
        rbtnCP_IncompProcData_Incomplete_Status.Checked = True
    End Sub
End Class
