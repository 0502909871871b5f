' Manages temporary cards attached to users' access cards. The grid lists every card except types
' VST and TMP, with any attached temporary card number, and a side panel shows the selected card's
' dates. Load reads the card-number format, then PopulateGV fills the grid and LoadCardInformation
' fills the panel, which also reruns on every click or key in the grid. Attach and detach update
' the Cards table, write audit and log rows, send delete and add commands to the readers through
' SendCmd, then redraw the grid in the current view. Database work goes through the shared SQL
' object: each method points it at DBPath first and closes it in its Finally block.
Imports cLogs
Public Class frmTempCard
    ''' <summary>
    ''' Mirrors whether the split container's second panel is collapsed; only the grid double-click
    ''' handler reads and flips it.
    ''' </summary>
    Private TempCardColapsed As Boolean = False
    ''' <summary>
    ''' 0 = all cards, 1 = only cards with a temporary card, 2 = only cards without one; kept so the
    ''' refresh after attach or detach redraws the same view.
    ''' </summary>
    Private CurrentViewMode As Int32 = 0

    ''' <summary>
    ''' Shared by most methods, so each sets DBServer before use and closes in Finally, letting
    ''' helpers run one after another on the same object.
    ''' </summary>
    Public SQL As New clsDB.clsDatabase
    Public LOG As New clsLogs.clsLogs
    Public DBPath As String
    Public QueuePrioMed As String
    ''' <summary>
    ''' Every reader command built here leaves the form through this delegate, so the host must
    ''' assign it before an attach or detach runs.
    ''' </summary>
    Public SendCmd As SendCmdDelegate
    ''' <summary>
    ''' CStaff becomes part of the grid's name column header, the four C fields go to the report
    ''' viewer, and User is written into audit rows.
    ''' </summary>
    Public User, CPersonnel, CStaff, CPosition, CDepartment As String
    ''' <summary>
    ''' Filter text placed right after the Cards join in UploadCard; the query appends AND
    ''' conditions directly after it.
    ''' </summary>
    Public QueryCtrlType_MFR As String
    ''' <summary>
    ''' Filter text placed after "FROM Reader" in RemoveCard to choose which reader units get delete
    ''' commands.
    ''' </summary>
    Public QueryCtrlType_MF As String
    Dim FrmTitle As String = "MAIS 2 Client"
    ''' <summary>
    ''' Read from SystemInformation at load; the value "1" makes RemoveCard and UploadCard send card
    ''' numbers as six-digit hex instead of as stored.
    ''' </summary>
    Public CardDigit As String

#Region "Delegate"
    ''' <summary>
    ''' Signature of the sender assigned to SendCmd; it receives one complete command string per
    ''' call.
    ''' </summary>
    Delegate Sub SendCmdDelegate(ByVal str As String)
#End Region

    ''' <summary>
    ''' The flag and the panel state change together, so each double-click reverses the previous
    ''' one.
    ''' </summary>
    Private Sub dgvTempCard_Info_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvTempCard_Info.DoubleClick
        Try
            If TempCardColapsed = False Then
                scTempCard.Panel2Collapsed = True
                TempCardColapsed = True
            Else
                scTempCard.Panel2Collapsed = False
                TempCardColapsed = False
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ActivityLog, "frmTempCard - dgvTempCard_Info_DoubleClick : " & ex.Message)
        End Try
    End Sub

    Private Sub tsbtnTempCard_Close_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnTempCard_Close.Click
        ' Close is followed by Dispose, so this form object cannot be shown again after this
        ' button.
        Close()
        Dispose()
    End Sub

    Private Sub tsbtnTempCard_Attach_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnTempCard_Attach.Click
        Try
            ' This handler only shows the selection dialog with this form as owner; nothing here
            ' writes to the database or refreshes the grid.
            Dim TempSelCard As New frmTemp_SelCard
            TempSelCard.ShowDialog(Me)
            TempSelCard.Dispose()
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ActivityLog, "frmTempCard - Attach Temp. Card Button : " & ex.Message)
        End Try
    End Sub

    Private Sub tsbtnTempCard_Detach_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnTempCard_Detach.Click
        Try
            ' Confirmation, database change and reader commands all happen inside TempCardDetach;
            ' this wrapper only logs an exception that escapes it.
            TempCardDetach()
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ActivityLog, "frmTempCard - Detach Temp. Card Button : " & ex.Message)
        End Try
    End Sub

    Private Sub tsbtnTempCard_V_All_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnTempCard_V_All.Click
        ' The three view buttons act as a radio group: each sets the mode, checks itself, unchecks
        ' the other two and reloads the grid.
        CurrentViewMode = 0
        tsbtnTempCard_V_All.Checked = True
        tsbtnTempCard_V_Att.Checked = False
        tsbtnTempCard_V_Unatt.Checked = False
        PopulateGV(CurrentViewMode)
    End Sub

    Private Sub tsbtnTempCard_V_Att_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnTempCard_V_Att.Click
        CurrentViewMode = 1
        tsbtnTempCard_V_All.Checked = False
        tsbtnTempCard_V_Att.Checked = True
        tsbtnTempCard_V_Unatt.Checked = False
        PopulateGV(CurrentViewMode)
    End Sub

    Private Sub tsbtnTempCard_V_Unatt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnTempCard_V_Unatt.Click
        CurrentViewMode = 2
        tsbtnTempCard_V_All.Checked = False
        tsbtnTempCard_V_Att.Checked = False
        tsbtnTempCard_V_Unatt.Checked = True
        PopulateGV(CurrentViewMode)
    End Sub

    Private Sub tsbtnTempCard_Report_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnTempCard_Report.Click
        Dim frmReportview As New frmReport.frmReportViewer
        frmReportview.DBPath = SQL.DBServer
        frmReportview.WhichReport = frmReport.eReports.TempCard
        frmReportview.CPersonnel = CPersonnel
        frmReportview.CPosition = CPosition
        frmReportview.CStaff = CStaff
        frmReportview.CDepartment = CDepartment
        frmReportview.ShowDialog(Me)
        frmReportview.Dispose()
    End Sub

    ''' <summary>
    ''' Fills start date, expiry date and duration for a user card that already has a temporary
    ''' card.
    ''' </summary>
    Private Sub GetTempCardDate()
        ' If see lar, meaning got selected temp card leh...
        SQL.DBServer = DBPath
        Try
            ' The text box holds the temporary card number, so the dates come from that card's own
            ' row, which TempCardAttach fills in yyyyMMdd form.
            Dim CmdStr As String = "SELECT Start_Date, Expiry_Date FROM Cards " & _
                                    "WHERE CardNo = '" & Replace(txtTempCard_TempCard.Text, "'", "''") & "'"

            Dim InfoFromDB As New ArrayList
            Dim Info() As String
            Dim Start, Exp As String
            Dim format As System.Globalization.DateTimeFormatInfo

            If SQL.ExecuteSQLQuery(CmdStr, InfoFromDB) = False Then
                MsgBox("Unable to retrieve expiry date of temporary card.")
                LOG.WriteErrLog(ErrorLog.ActivityLog, "frmTempCard - GetTempCardDate : Failed to retrieve info from Cards table <" & CmdStr & ">")
            Else
                If InfoFromDB.Count > 0 Then
                    ' Each row arrives as one string with fields joined by "|"; only the first row
                    ' is used.
                    Info = Split(InfoFromDB.Item(0), "|")

                    ' Characters 5-6 are the month, 7-8 the day and 1-4 the year, so yyyyMMdd is
                    ' rebuilt as MM/dd/yyyy.
                    Start = Mid(Info(0), 5, 2) & "/" & Mid(Info(0), 7, 2) & "/" & Mid(Info(0), 1, 4)
                    Exp = Mid(Info(1), 5, 2) & "/" & Mid(Info(1), 7, 2) & "/" & Mid(Info(1), 1, 4)
                    ' Parsing with en-US rules makes MM/dd/yyyy read the same whatever the
                    ' machine's regional settings.
                    format = New System.Globalization.CultureInfo("en-US", False).DateTimeFormat

                    ' Order matters: setting the start fires its handler, which recomputes expiry
                    ' from the old duration, so expiry is set again from the database right after.
                    dtpTempCard_StDate.Value = Convert.ToDateTime(Start, format)
                    dtpTempCard_ExpDate.Value = Convert.ToDateTime(Exp, format)
                    ' Duration is the whole-day gap, e.g. start on day 1 and expiry on day 8 give
                    ' 7; the duration handler then recomputes expiry as start plus 7, which
                    ' matches.
                    nudTempCard_Duration.Value = DateDiff(DateInterval.Day, dtpTempCard_StDate.Value, dtpTempCard_ExpDate.Value)

                End If
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ActivityLog, "frmTempCard - GetTempCardDate : " & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Copies the current grid row into the detail fields and enables Attach or Detach depending on
    ''' whether column 2, the temporary card number, is empty.
    ''' </summary>
    Private Sub LoadCardInformation()
        Try
            With dgvTempCard_Info
                ' Comparing with "" works because PopulateGV turned every cell into a trimmed
                ' string, so database nulls arrive empty. With no current row this throws and the
                ' Catch logs it.
                If .CurrentRow.Cells(2).Value = "" Then
                    ' If tempCard is empty, this card does not attach any temp. card.
                    tsbtnTempCard_Attach.Enabled = True
                    tsbtnTempCard_Detach.Enabled = False
                    ' Dates stay editable only while no temporary card is attached.
                    dtpTempCard_StDate.Enabled = True
                    nudTempCard_Duration.Enabled = True

                    txtTempCard_UsrCard.Text = .CurrentRow.Cells(0).Value
                    txtTempCard_StaffName.Text = .CurrentRow.Cells(1).Value
                    txtTempCard_TempCard.Text = .CurrentRow.Cells(2).Value
                    ' Each assignment fires a ValueChanged handler that recomputes expiry; either
                    ' way expiry ends as today plus one day.
                    dtpTempCard_StDate.Value = Date.Now.Date
                    nudTempCard_Duration.Value = 1
                    dtpTempCard_ExpDate.Value = (Date.Now.Date).AddDays(nudTempCard_Duration.Value)
                Else
                    ' This card got attach temp. card.
                    tsbtnTempCard_Attach.Enabled = False
                    tsbtnTempCard_Detach.Enabled = True
                    ' With a card attached, the dates are read-only and loaded from the database
                    ' instead.
                    dtpTempCard_StDate.Enabled = False
                    nudTempCard_Duration.Enabled = False

                    txtTempCard_UsrCard.Text = .CurrentRow.Cells(0).Value
                    txtTempCard_StaffName.Text = .CurrentRow.Cells(1).Value
                    txtTempCard_TempCard.Text = .CurrentRow.Cells(2).Value
                    GetTempCardDate()
                End If
            End With
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ActivityLog, "frmTempCard - LoadCardInformation : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the grid for view mode 0, 1 or 2, then selects the top row and loads its details.
    ''' </summary>
    Private Sub PopulateGV(ByVal mode As Int32)

        SQL.DBServer = DBPath

        Try
            Dim CmdStr As String = ""
            Dim TempCardSet As New DataSet
            Dim Pos As New ArrayList

            If mode = 0 Then
                ' The three queries differ only in their last clause: mode 0 orders by TmpCardNo
                ' then CardNo, mode 1 keeps non-empty TmpCardNo, mode 2 keeps empty TmpCardNo.
                ' Closing brackets in CStaff are doubled so the header stays one bracketed name,
                ' e.g. Staff gives [Staff Name].
                CmdStr = "SELECT " & _
                         "Cards.CardNo AS [Card No.], " & _
                         "Personnel.Name AS [" & Replace(CStaff, "]", "]]") & " Name], " & _
                         "Cards.TmpCardNo AS [Temporary Card No] " & _
                         "FROM Cards " & _
                         "INNER JOIN Personnel ON Cards.StaffNo = Personnel.StaffNo " & _
                         "WHERE NOT CardType = 'VST' " & _
                         "AND NOT CardType = 'TMP' " & _
                         "ORDER BY Cards.TmpCardNo, Cards.CardNo"
            ElseIf mode = 1 Then
                CmdStr = "SELECT " & _
                          "Cards.CardNo AS [Card No.], " & _
                          "Personnel.Name AS [" & Replace(CStaff, "]", "]]") & " Name], " & _
                          "Cards.TmpCardNo AS [Temporary Card No] " & _
                          "FROM Cards " & _
                          "INNER JOIN Personnel ON Cards.StaffNo = Personnel.StaffNo " & _
                          "WHERE NOT CardType = 'VST' " & _
                          "AND NOT CardType = 'TMP' " & _
                          "AND Cards.TmpCardNo <> ''"
            ElseIf mode = 2 Then
                CmdStr = "SELECT " & _
                          "Cards.CardNo AS [Card No.], " & _
                          "Personnel.Name AS [" & Replace(CStaff, "]", "]]") & " Name], " & _
                          "Cards.TmpCardNo AS [Temporary Card No] " & _
                          "FROM Cards INNER JOIN " & _
                          "Personnel ON Cards.StaffNo = Personnel.StaffNo " & _
                          "WHERE NOT CardType = 'VST' " & _
                          "AND NOT CardType = 'TMP' " & _
                          "AND Cards.TmpCardNo = ''"
            End If

            ' On failure a message is shown and the grid keeps its previous contents, since
            ' DataSource is not touched.
            If SQL.ExecuteSQLTable(CmdStr, TempCardSet) = False Then
                MsgBox("Unable to load temporary card from database into dataset.")
            Else
                Dim dt As DataTable = TempCardSet.Tables(0)
                With dt
                    Dim row, col As Integer
                    If .Rows.Count > 0 Then
                        For row = 0 To .Rows.Count - 1
                            For col = 0 To .Columns.Count - 1
                                ' Every cell is replaced with its trimmed string form, removing
                                ' surrounding spaces and turning nulls into empty strings.
                                .Rows(row).Item(col) = .Rows(row).Item(col).ToString.Trim
                            Next

                            ' Indexes of rows with a temporary card are kept for colouring; they
                            ' match grid rows because the grid binds this same table in this
                            ' order.
                            If .Rows(row).Item(2) <> "" Then
                                Pos.Add(row)
                            End If
                        Next
                    End If
                End With
                dgvTempCard_Info.DataSource = TempCardSet.Tables(0)

                If mode = 0 Then
                    ' Mark those blue....
                    For k As Integer = 0 To Pos.Count - 1
                        ' Only the all-cards view needs the colour, because each of the other
                        ' views holds only one kind of card.
                        dgvTempCard_Info.Rows.Item(Pos(k)).DefaultCellStyle.ForeColor = Color.Blue
                    Next
                End If

                ' Set focus... (of course the 1st row also must got value wan lar, or else.. DIType.....
                If dgvTempCard_Info.RowCount > 0 Then
                    ' Making the first displayed cell current selects the top row before its
                    ' details load; with no rows both buttons are disabled because there is no
                    ' card to act on.
                    dgvTempCard_Info.CurrentCell = dgvTempCard_Info.FirstDisplayedCell
                    LoadCardInformation()
                Else
                    tsbtnTempCard_Attach.Enabled = False
                    tsbtnTempCard_Detach.Enabled = False
                End If

            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ActivityLog, "frmTempCard - PopulateGV : " & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub

    Private Sub dgvTempCard_Info_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTempCard_Info.CellClick
        Try
            LoadCardInformation()
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ActivityLog, "frmTempCard - dgvTempCard_Info_CellClick : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Bound to both KeyDown and KeyUp so the details follow the current row when moving with the
    ''' keyboard.
    ''' </summary>
    Private Sub dgvTempCard_Info_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvTempCard_Info.KeyDown, dgvTempCard_Info.KeyUp
        Try
            LoadCardInformation()
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ActivityLog, "frmTempCard - dgvTempCard_Info_CellClick : " & ex.Message)
        End Try
    End Sub

    Private Sub dtpTempCard_StDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTempCard_StDate.ValueChanged
        Try
            ' Expiry is always start plus duration in days, e.g. duration 3 puts expiry three days
            ' after start; the duration handler applies the same rule.
            dtpTempCard_ExpDate.Value = dtpTempCard_StDate.Value.AddDays(nudTempCard_Duration.Value)
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ActivityLog, "frmTempCard - dtpTempCard_StDate_ValueChanged : " & ex.Message)
        End Try
    End Sub

    Private Sub nudTempCard_Duration_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudTempCard_Duration.ValueChanged
        Try
            dtpTempCard_ExpDate.Value = dtpTempCard_StDate.Value.AddDays(nudTempCard_Duration.Value)
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ActivityLog, "frmTempCard - nudTempCard_Duration_ValueChanged : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' RemoveCard passes 0 and UploadCard passes 1, written as "0" and "1". It neither sets
    ''' DBServer nor closes; its callers do both.
    ''' </summary>
    Private Sub UpdateCardSendBit(ByVal CardNo As String, ByVal Value As String)
        Try
            Dim CmdStr As String = "UPDATE Cards SET SendBit = '" & Replace(Value, "'", "''") & "' WHERE CardNo = '" & Replace(CardNo, "'", "''") & "'"
            If SQL.ExecuteSQLCommand(CmdStr) = False Then
                MsgBox("Unable to set sendbit.")
                LOG.WriteErrLog(ErrorLog.ActivityLog, "frmTempCard - UpdateCardSendBit : Failed to update info to Cards table <" & CmdStr & ">")
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ActivityLog, "frmTempCard - UpdateCardSendBit : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sends a delete command for CardNo to every reader unit the QueryCtrlType_MF filter selects,
    ''' then sets that card's SendBit to 0.
    ''' </summary>
    Private Sub RemoveCard(ByVal CardNo As String)
        SQL.DBServer = DBPath

        Try
            Dim CmdStr As String = "SELECT UnitNo FROM Reader " & QueryCtrlType_MF

            Dim InfoFromDB As New ArrayList
            Dim Info() As String
            Dim i As Int32
            Dim DbCardNo As String = CardNo

            If SQL.ExecuteSQLQuery(CmdStr, InfoFromDB) = False Then
                MsgBox("Unable to load send card information from database.")
                LOG.WriteErrLog(ErrorLog.ActivityLog, "frmTempCard - RemoveCard : Failed to retrieve info from Reader table <" & CmdStr & ">")
            Else
                ' With CardDigit "1" the controllers get the number in hex, zero-padded to six
                ' digits, e.g. 255 becomes 0000FF.
                ' DbCardNo keeps the original for the SendBit update. A non-numeric number throws
                ' here, before any command is sent, and the Catch logs it.
                If CardDigit = "1" Then
                    CardNo = Convert.ToInt64(CardNo).ToString("X")
                    If CardNo.Length < 6 Then CardNo = CardNo.PadLeft(6, "0")
                End If

                ' With no reader rows no command is sent, but SendBit is still set to 0 below.
                If InfoFromDB.Count > 0 Then
                    For i = 0 To InfoFromDB.Count - 1
                        Info = Split(InfoFromDB.Item(i), "|")
                        ' To ensure the length of the controller no. is 3.
                        If Info(0).Length < 3 Then
                            Info(0) = Info(0).PadLeft(3, "0"c)
                        End If

                        ' With unit 7 and hex card 0000FF this gives QueuePrioMed followed by
                        ' ",007CCD0000FF".
                        SendCmd(QueuePrioMed & "," & Info(0) & "CCD" & CardNo)
                    Next
                End If

                UpdateCardSendBit(DbCardNo, 0)
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ActivityLog, "frmTempCard - RemoveCard : " & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sends an add command for CardNo to each reader and set row the query returns, then sets
    ''' SendBit to 1 on CardNo.
    ''' </summary>
    Private Sub UploadCard(ByVal CardNo As String)
        SQL.DBServer = DBPath
        Try
            ' Access rows are always looked up for the card in txtTempCard_UsrCard, not for
            ' CardNo: on attach the temporary card is sent with the user card's PIN and sets, on
            ' detach the user card with its own.
            Dim CmdStr As String = "SELECT Reader.UnitNo, Cards.PIN, ReaderTimezone.SetNo " & _
                                    "FROM ReaderTimezone " & _
                                    "INNER JOIN Reader ON ReaderTimezone.ReaderTag = Reader.ReaderTag " & _
                                    "CROSS JOIN Accessibility " & _
                                    "CROSS JOIN Cards " & QueryCtrlType_MFR & " " & _
                                    "AND  Cards.AccTag = Accessibility.AccTag " & _
                                    "AND Accessibility.SetNo = ReaderTimezone.SetNo " & _
                                    "AND Accessibility.DoorTag = ReaderTimezone.ReaderTag " & _
                                    "AND Cards.CardNo = '" & Replace(txtTempCard_UsrCard.Text, "'", "''") & "'"

            Dim InfoFromDB As New ArrayList
            Dim Info() As String
            Dim i As Integer
            Dim DbCardNo As String = CardNo

            If SQL.ExecuteSQLQuery(CmdStr, InfoFromDB) = False Then
                MsgBox("Unable to load upload temp card information from database.")
                LOG.WriteErrLog(ErrorLog.ActivityLog, "frmTempCard - UploadCard : Failed to retrieve info from ReaderTimezone table <" & CmdStr & ">")
            Else
                If CardDigit = "1" Then
                    CardNo = Convert.ToInt64(CardNo).ToString("X")
                    If CardNo.Length < 6 Then CardNo = CardNo.PadLeft(6, "0")
                End If
                If InfoFromDB.Count > 0 Then
                    For i = 0 To InfoFromDB.Count - 1
                        Info = Split(InfoFromDB.Item(i), "|")
                        ' To ensure the length of the controller no. is 3.
                        If Info(0).Length < 3 Then
                            Info(0) = Info(0).PadLeft(3, "0"c)
                        End If

                        ' One add command is sent per reader and access set row: the unit number,
                        ' then the card, PIN and set number with no separators. With unit 7 and
                        ' card 0000FF the text after the comma starts 007CCA0000FF, followed by
                        ' the PIN and set number.
                        SendCmd(QueuePrioMed & "," & Info(0) & "CCA" & CardNo & Info(1) & Info(2))
                    Next
                End If

                UpdateCardSendBit(DbCardNo, 1)
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ActivityLog, "frmTempCard - UploadCard : " & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Records an attachment in TempCard: start date, the staff number owning the user card, the
    ''' temporary card and expiry date, dates in yyyyMMdd form.
    ''' </summary>
    Private Sub CreateAttachLog(ByVal TmpCardNo As String)
        SQL.DBServer = DBPath

        Try
            Dim CmdStr As String = "SELECT Personnel.StaffNo " & _
                                    "FROM Personnel INNER JOIN " & _
                                    "Cards ON Personnel.StaffNo = Cards.StaffNo " & _
                                    "WHERE Cards.CardNo = '" & Replace(txtTempCard_UsrCard.Text, "'", "''") & "'"

            Dim InfoFromDB As New ArrayList
            Dim Info() As String
            ' On query failure this exits without logging; the Finally block still closes the
            ' connection.
            If SQL.ExecuteSQLQuery(CmdStr, InfoFromDB) = False Then
                MsgBox("Unable to retrieve staff no. from database.")
                Exit Sub
            End If

            If InfoFromDB.Count > 0 Then
                Info = Split(InfoFromDB.Item(0), "|")

                ' VALUES is positional, so this order must match the TempCard table's column
                ' order.
                CmdStr = "INSERT INTO TempCard " & _
                         "VALUES('" & dtpTempCard_StDate.Value.ToString("yyyyMMdd") & "', '" & Replace(Info(0), "'", "''") & "', '" & Replace(TmpCardNo, "'", "''") & "', '" & dtpTempCard_ExpDate.Value.ToString("yyyyMMdd") & "')"
                If SQL.ExecuteSQLCommand(CmdStr) = False Then
                    MsgBox("Unable to create attachment log.")
                    LOG.WriteErrLog(ErrorLog.ActivityLog, "frmTempCard - CreateAttachLog : Failed to retrieve info from Personnel table <" & CmdStr & ">")
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ActivityLog, "frmTempCard - CreateAttachLog : " & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Attaches TmpCardNo to the card in txtTempCard_UsrCard after confirmation; returns True only
    ''' when both Cards updates succeed, False on No or a failed update.
    ''' </summary>
    Public Function TempCardAttach(ByVal TmpCardNo As String) As Boolean
        SQL.DBServer = DBPath
        Try
            Dim result As MsgBoxResult = MsgBox("Confirm with the attachment?", MsgBoxStyle.YesNo)
            ' Both statements are built before the question but run only after Yes: the first
            ' stores the temporary number on the user card, the second gives the temporary card
            ' the picker dates.
            Dim CmdStr_Attach As String = "UPDATE Cards SET TmpCardNo = '" & Replace(TmpCardNo, "'", "''") & "' WHERE CardNo = '" & Replace(txtTempCard_UsrCard.Text, "'", "''") & "'"
            Dim CmdStr_AssignExpDate As String = "UPDATE Cards SET Start_Date = '" & dtpTempCard_StDate.Value.ToString("yyyyMMdd") & "', " & _
                                                 "Expiry_Date = '" & dtpTempCard_ExpDate.Value.ToString("yyyyMMdd") & "' WHERE CardNo = '" & Replace(TmpCardNo, "'", "''") & "'"

            If result = MsgBoxResult.Yes Then
                If SQL.ExecuteSQLCommand(CmdStr_Attach) = False Then
                    MsgBox("Unable to attach temporary card.")
                    LOG.WriteErrLog(ErrorLog.ActivityLog, "frmTempCard - TemCardAttach : Failed to update info to Cards table <" & CmdStr_Attach & ">")
                    Return False
                Else
                    If SQL.ExecuteSQLCommand(CmdStr_AssignExpDate) = False Then
                        MsgBox("Unable to update card expiry date for temporary card.")
                        LOG.WriteErrLog(ErrorLog.ActivityLog, "frmTempCard - TemCardAttach : Failed to update info to Cards table <" & CmdStr_AssignExpDate & ">")
                        Return False
                    Else
                        ' The audit text nests the brackets, e.g. temporary 500 and user 123 give
                        ' "Attached temporary card <500> to card <123>".
                        AuditTrail(0, TmpCardNo & ">" & " to card <" & txtTempCard_UsrCard.Text, "Temporary Card Attach")
                        CreateAttachLog(TmpCardNo)
                        ' The user card is deleted from the readers before the temporary card is
                        ' added with the user card's access; PopulateGV then redraws the current
                        ' view.
                        RemoveCard(txtTempCard_UsrCard.Text)
                        UploadCard(TmpCardNo)
                        PopulateGV(CurrentViewMode)
                        Return True
                    End If
                End If
            Else
                Return False
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ActivityLog, "frmTempCard - CompleteTempCardAttach : " & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Function

    ''' <summary>
    ''' Clears the temporary number from the user card, audits, deletes the temporary card from the
    ''' readers and re-sends the user card, the reverse of the attach steps.
    ''' </summary>
    Private Sub TempCardDetach()
        SQL.DBServer = DBPath
        Try
            ' Only an explicit No stops here; the dialog offers only Yes and No.
            If MsgBox("Are you sure you want to continue?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If

            Dim CmdStr As String = "UPDATE Cards SET TmpCardNo = '' WHERE CardNo = '" & Replace(txtTempCard_UsrCard.Text, "'", "''") & "'"

            If SQL.ExecuteSQLCommand(CmdStr) = False Then
                MsgBox("Unable to detach temporary card from this user card.")
                LOG.WriteErrLog(ErrorLog.ActivityLog, "frmTempCard - TemCardDetach : Failed to update info from Cards table <" & CmdStr & ">")
            Else
                AuditTrail(1, txtTempCard_UsrCard.Text, "Temporary Card Detach")
                ' The text boxes still hold the numbers loaded for the selected row, so the card
                ' removed is the one that was attached.
                RemoveCard(txtTempCard_TempCard.Text)
                UploadCard(txtTempCard_UsrCard.Text)
                PopulateGV(CurrentViewMode)
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ActivityLog, "frmTempCard - TempCardDetach : " & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub

    ''' <summary>
    ''' CardDigit is read here, before any attach or detach, because RemoveCard and UploadCard
    ''' choose the card number format from it.
    ''' </summary>
    Private Sub frmTempCard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            SQL.DBServer = DBPath
            CheckCardNumDigit()
            PopulateGV(CurrentViewMode)

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ActivityLog, "frmTempCard - MyBase Load : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts one AuditTrail row: date yyyyMMdd, time HHmm, user, a description chosen by
    ''' WhichCategory (0 attach, 1 detach), computer name, form name and action.
    ''' </summary>
    Private Sub AuditTrail(ByVal WhichCategory As Int32, ByVal Data As String, ByVal Action As String)
        Dim CompName As String = My.Computer.Name

        SQL.DBServer = DBPath
        Try
            Dim LogDateStr As String = Date.Now.ToString("yyyyMMdd")
            Dim LogTimeStr As String = Date.Now.ToString("HHmm")
            Dim CmdStr As String = "INSERT INTO AuditTrail " & _
                                   "VALUES ('" & LogDateStr & "', " & _
                                           "'" & LogTimeStr & "', " & _
                                           "'" & Replace(User, "'", "''") & "', '"


            ' Each text piece is quote-escaped on its own before being embedded in the
            ' description.
            Select Case WhichCategory
                Case 0
                    CmdStr += "Attached temporary card <" & Replace(Data, "'", "''") & ">', '" & Replace(CompName, "'", "''") & "', 'frmTempCard', '" & Replace(Action, "'", "''") & "')"

                Case 1
                    CmdStr += "Detached temporary card from <" & Replace(Data, "'", "''") & ">', '" & Replace(CompName, "'", "''") & "', 'frmTempCard', '" & Replace(Action, "'", "''") & "')"

            End Select

            If SQL.ExecuteSQLCommand(CmdStr) = False Then
                MsgBox("Unable to insert into Audit Trail", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ErrorLog.ActivityLog, "frmTempCard - AuditTrail : Failed to insert info to AuditTrail table <" & CmdStr & ">")
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ActivityLog, "frmTempCard - AuditTrail : " & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the card-number format flag into CardDigit from the first SystemInformation row.
    ''' </summary>
    Private Sub CheckCardNumDigit()
        Dim CmdStr As String = "SELECT CardNumberDigit FROM SystemInformation"
        Dim InfoDataBase As New ArrayList
        Dim Info() As String = Nothing
        ' This local instance hides the form's SQL field, so the lookup uses and closes its own
        ' object without touching the shared one.
        Dim SQL As New clsDB.clsDatabase

        SQL.DBServer = DBPath

        Try
            If SQL.ExecuteSQLQuery(CmdStr, InfoDataBase) = False Then
                MsgBox("Unable to load Card Number Digit.")
                LOG.WriteErrLog(ErrorLog.ActivityLog, "frmMain - CheckCardNumDigit : Failed to retrieve info from SystemInformation table <" & CmdStr & ">")
                Exit Sub
            End If

            ' With no row CardDigit stays unset, so card numbers are sent as stored instead of as
            ' hex.
            If InfoDataBase.Count > 0 Then
                Info = Split(InfoDataBase.Item(0), "|")
                CardDigit = Info(0)
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ActivityLog, "frmMain - CheckCardNumDigit : " & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

End Class
