' Loads and edits the work-schedule tab of the time attendance form. Four loaders read the fixed
' day schedules, the flexible schedules, each set's type and grace settings, and the staff-to-set
' pairs into form-level arrays and lists, indexed by set number. The edit, update and cancel
' buttons switch the tab between edit mode "E" and display mode "D" through SetWSControl. Display
' mode is also where ChangesCount and the fixed change array are cleared, so it is entered only
' once a save or cancel has finished.
Imports cDB = clsDB
Imports cLog = clsLogs.clsLogs

Partial Public Class frmTimeAttd
    Inherits System.Windows.Forms.Form

    Private Sub btnTA_WS_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTA_WS_Edit.Click
        Call SetWSControl("E")
    End Sub

    ''' <summary>
    ''' The set's type is recorded before its details are saved, and the same audit entry is written
    ''' whichever type was chosen.
    ''' </summary>
    Private Sub btnTA_WS_Update_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTA_WS_Update.Click
        ' Save amendments to database, as the type the set is edited as
        If rdoAttd_WS_Flexible.Checked Then
            Call UpdateScheduleType("FLEX")
            Call SaveFlexSchdType()
        Else
            Call UpdateScheduleType("FIX")
            Call SaveFixSchdType()
        End If

        Call AuditTrail("Update Work Schedule <" & cboTA_WS_WSSet.Text & ">", "Time Attendance", "Update Schedule")

        ' Display mode comes last because it zeroes ChangesCount and FixScheduleChanges.
        Call SetWSControl("D")
    End Sub

    Private Sub btnTA_WS_Default_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTA_WS_Default.Click
        Call SetDefaultWorkSchedule()
    End Sub

    Private Sub btnTA_WS_Cancel_Click(ByVal sender As System.Object, _
                                      ByVal e As System.EventArgs) Handles btnTA_WS_Cancel.Click
        ' Confirmation is asked only when ChangesCount shows edits. Answering No leaves the form
        ' in edit mode with the edits still in place.
        If ChangesCount > 0 Then
            If MsgBox("Changes made, are you sure you want to cancel?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Call SetWSControl("D")
                ' Re-runs the set combo's selection handler for the set still selected, passing
                ' the combo's Name as sender.
                Call cboTA_WS_WSSet_SelectedIndexChanged(cboTA_WS_WSSet.Name, e)
            End If
        Else
            Call SetWSControl("D")
        End If
    End Sub

    Private Sub LoadWorkSchedule()
        ' Each row comes back as one string with its fields joined by "|", in the order of this
        ' SELECT list.
        Dim strSQLText As String = "SELECT WorkSchd_Set, WorkSchd_Type, WorkSchd_WorkIN, WorkSchd_LunchOUT, WorkSchd_LunchIN, WorkSchd_WorkOUT, WorkSchd_OTStart, WorkSchd_OTEnd, WorkSchd_Day FROM TimeAttd_WorkSchd ORDER BY WorkSchd_Set"
        Dim strDays() As String = {"Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday", "Sunday", "Holiday"}
        Dim intSlot As Integer
        Dim arrList As New ArrayList
        Dim aryTemp() As String
        Dim X As Integer


        With New cDB.clsDatabase
            .DBServer = DBPath

            Try
                ' Retrieve all work schedules
                If Not .ExecuteSQLQuery(strSQLText, arrList) Then
                    MsgBox("Unable to load work schedule from database.")
                    LOG.WriteErrLog(0, "frmTimeAttd - LoadWorkSchedule : Failed to retrieve info from TimeAttd_WorkSchd table <" & strSQLText & ">")
                    Exit Sub
                End If

                ' An exception on any row, such as a set number outside WorkSchd's bounds, is
                ' caught below and stops the rows after it.
                For X = 0 To arrList.Count - 1
                    aryTemp = Nothing
                    aryTemp = Split(arrList.Item(X), "|")

                    ' The second index is the row's day, Monday 0 to Sunday 6 and Holiday 7, so
                    ' neither the row order nor a missing row moves a day into another slot.
                    ' aryTemp(0) is converted implicitly to an array index.
                    intSlot = Array.IndexOf(strDays, aryTemp(8))
                    ' A day name that is not in strDays gives -1 and the row is skipped. For
                    ' example, a row ending in "Wednesday" for set 2 fills WorkSchd(2, 2).
                    If intSlot >= 0 Then
                        WorkSchd(aryTemp(0), intSlot).WorkSchd_Type = aryTemp(1)
                        WorkSchd(aryTemp(0), intSlot).WorkSchd_WorkIn = aryTemp(2)
                        WorkSchd(aryTemp(0), intSlot).WorkSchd_LunchOut = aryTemp(3)
                        WorkSchd(aryTemp(0), intSlot).WorkSchd_LunchIn = aryTemp(4)
                        WorkSchd(aryTemp(0), intSlot).WorkSchd_WorkOut = aryTemp(5)
                        WorkSchd(aryTemp(0), intSlot).WorkSchd_OTStart = aryTemp(6)
                        WorkSchd(aryTemp(0), intSlot).WorkSchd_OTEnd = aryTemp(7)
                    End If

                Next X
            Catch ex As Exception
                LOG.WriteErrLog(0, "frmTimeAttd - LoadWorkSchedule : " & ex.Message)
            Finally
                .Close()
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Fills FlexWorkSchd with one entry per set, indexed by the set number in the first field.
    ''' </summary>
    Private Sub LoadFlexWorkSchedule()
        Dim strSQLText As String = "SELECT WorkSchd_Set, TotalWork_Hour, TotalWork_Min, StartWorkTime, GraceBeforeStart, GraceAfterStart, BreakDur, MaxOTDur, MinOTStartDur FROM TimeAttd_FlexWorkSchd"
        Dim arrList As New ArrayList
        Dim aryTemp() As String
        Dim X As Integer


        With New cDB.clsDatabase
            .DBServer = DBPath

            Try
                ' Retrieve all flexible work schedules
                If Not .ExecuteSQLQuery(strSQLText, arrList) Then
                    MsgBox("Unable to load flexible work schedule", MsgBoxStyle.OkOnly, "MAIS Client")
                    LOG.WriteErrLog(0, "frmTimeAttd - LoadFlexWorkSchedule : Failed to retrieve info from TimeAttd_FlexWorkSchd table <" & strSQLText & ">")
                    Exit Sub
                End If

                ' When no rows come back, FlexWorkSchd keeps whatever it held before. When two
                ' rows share a set, the later row overwrites the earlier one.
                If arrList.Count > 0 Then
                    For X = 0 To arrList.Count - 1
                        aryTemp = Split(arrList.Item(X), "|")

                        FlexWorkSchd(aryTemp(0)).TotalWorkHours_Hours = aryTemp(1)
                        FlexWorkSchd(aryTemp(0)).TotalWorkHours_Min = aryTemp(2)
                        FlexWorkSchd(aryTemp(0)).StartWorkTime = aryTemp(3)
                        FlexWorkSchd(aryTemp(0)).GraceBeforeStart = aryTemp(4)
                        FlexWorkSchd(aryTemp(0)).GraceAfterStart = aryTemp(5)
                        FlexWorkSchd(aryTemp(0)).BreakDuration = aryTemp(6)
                        FlexWorkSchd(aryTemp(0)).MaxOTDuration = aryTemp(7)
                        FlexWorkSchd(aryTemp(0)).MinOTDurationStart = aryTemp(8)
                    Next X
                End If

            Catch ex As Exception
                LOG.WriteErrLog(0, "frmTimeAttd - LoadFlexWorkSchedule : " & ex.Message)
            Finally
                .Close()
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Stores each set's Type and its two grace values in Schd, indexed by set number.
    ''' </summary>
    Private Sub LoadSchedule()
        Dim strSQLText As String = "SELECT WorkSchd_Set, Type, GracePWorkLunchIn, GracePOTValid FROM TimeAttd_Schedule"
        Dim arrList As New ArrayList
        Dim aryTemp() As String
        Dim X As Integer


        With New cDB.clsDatabase
            .DBServer = DBPath

            Try
                ' Retrieve all schedules
                If Not .ExecuteSQLQuery(strSQLText, arrList) Then
                    MsgBox("Unable to load schedule", MsgBoxStyle.OkOnly, "MAIS Client")
                    LOG.WriteErrLog(0, "frmTimeAttd - LoadSchedule : Failed to retrieve info from TimeAttd_Schedule table <" & strSQLText & ">")
                    Exit Sub
                End If

                If arrList.Count > 0 Then
                    For X = 0 To arrList.Count - 1
                        aryTemp = Split(arrList.Item(X), "|")

                        ' The remaining fields are assigned in the order of the SELECT list, so
                        ' adding a column means updating both.
                        Schd(aryTemp(0)).Type = aryTemp(1)
                        Schd(aryTemp(0)).GPWorkLunchIn = aryTemp(2)
                        Schd(aryTemp(0)).GPOTValid = aryTemp(3)

                    Next X
                End If
            Catch ex As Exception
                LOG.WriteErrLog(0, "frmTimeAttd - LoadSchedule : " & ex.Message)
            Finally
                .Close()
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Only staff holding at least one card of a type other than VST or TMP are read. DISTINCT
    ''' gives one row per staff and set pair.
    ''' </summary>
    Private Sub LoadPersonnelSchedule()
        Dim strSQLText As String = "SELECT DISTINCT Personnel.StaffNo, WorkSchd_Set FROM Personnel INNER JOIN Cards ON Personnel.StaffNo = Cards.StaffNo WHERE (Cards.CardType <> 'VST' AND Cards.CardType <> 'TMP')"
        Dim arrList As New ArrayList
        Dim aryTemp() As String
        Dim X As Integer


        With New cDB.clsDatabase
            .DBServer = DBPath

            Try
                ' Retrieve staff and their work schedule sets
                If Not .ExecuteSQLQuery(strSQLText, arrList) Then
                    MsgBox("Unable to load staff no. from database.")
                    LOG.WriteErrLog(0, "frmTimeAttd - LoadPersonnelSchedule : Failed to retrieve info from Personnel table <" & strSQLText & ">")
                    Exit Sub
                End If

                If arrList.Count > 0 Then
                    For X = 0 To arrList.Count - 1
                        aryTemp = Split(arrList.Item(X), "|")

                        ' StaffList and WorkSchdSet are kept in step, so the same index pairs a
                        ' staff number with its set. Entries are appended here and the lists are
                        ' not cleared first.
                        StaffList.Add(aryTemp(0))
                        WorkSchdSet.Add(aryTemp(1))
                    Next X
                End If
            Catch ex As Exception
                LOG.WriteErrLog(0, "frmTimeAttd - LoadPersonnelSchedule : " & ex.Message)
            Finally
                .Close()
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Any Mode other than "E" or "D" only sets CurrentTAMode and leaves the controls unchanged.
    ''' </summary>
    Private Sub SetWSControl(ByVal Mode As Char)
        CurrentTAMode = Mode

        If Mode = "E" Then
            ' The set combo is locked during editing so the selected set cannot change while its
            ' schedule is being edited.
            cboTA_WS_WSSet.Enabled = False
            rdoAttd_WS_Fix.Enabled = True
            rdoAttd_WS_Flexible.Enabled = True
            pnlTA_WS.Enabled = True
            btnTA_WS_Default.Enabled = True

            ' Sending Edit and Close to the back of the z-order lets the buttons layered with them
            ' show on top. Display mode does the reverse with Update and Cancel.
            btnTA_WS_Edit.SendToBack()
            btnTA_WS_Close.SendToBack()
        ElseIf Mode = "D" Then
            cboTA_WS_WSSet.Enabled = True
            rdoAttd_WS_Fix.Enabled = False
            rdoAttd_WS_Flexible.Enabled = False
            pnlTA_WS.Enabled = False
            btnTA_WS_Default.Enabled = False

            btnTA_WS_Update.SendToBack()
            btnTA_WS_Cancel.SendToBack()

            ChangesCount = 0
            ' ReDim without Preserve discards the recorded changes and gives a fresh array with
            ' bounds 0 to 7 in both dimensions.
            ReDim FixScheduleChanges(7, 7)
        End If
    End Sub

    ''' <summary>
    ''' Mirrors SetWSControl for the flexible-schedule controls, enabling the total-work spinners
    ''' and both flexible panels in edit mode.
    ''' </summary>
    Private Sub SetWSControl_FlexibleSchd(ByVal Mode As Char)
        CurrentTAMode = Mode

        If Mode = "E" Then
            cboTA_WS_WSSet.Enabled = False
            rdoAttd_WS_Fix.Enabled = True
            rdoAttd_WS_Flexible.Enabled = True
            nudAttd_WS_Flex_TWork_Hour.Enabled = True
            nudAttd_WS_Flex_TWork_Min.Enabled = True
            pnlFlexSchd_Normal.Enabled = True
            pnlFlexSchd_OT.Enabled = True
            btnTA_WS_Default.Enabled = True

            btnTA_WS_Edit.SendToBack()
            btnTA_WS_Close.SendToBack()
        ElseIf Mode = "D" Then
            cboTA_WS_WSSet.Enabled = True
            rdoAttd_WS_Fix.Enabled = False
            rdoAttd_WS_Flexible.Enabled = False
            nudAttd_WS_Flex_TWork_Hour.Enabled = False
            nudAttd_WS_Flex_TWork_Min.Enabled = False
            pnlFlexSchd_Normal.Enabled = False
            pnlFlexSchd_OT.Enabled = False
            btnTA_WS_Default.Enabled = False

            btnTA_WS_Update.SendToBack()
            btnTA_WS_Cancel.SendToBack()

            ChangesCount = 0
            ' Display mode gives a fresh FlexScheduleChanges with bounds 0 to 8, discarding
            ' earlier entries.
            ReDim FlexScheduleChanges(8)
        End If
    End Sub
End Class
