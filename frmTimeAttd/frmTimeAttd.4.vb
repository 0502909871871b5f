' Moves one weekly work schedule between the schedule tab's controls and the TimeAttd_WorkSchd
' table. When a set is picked in cboTA_WS_WSSet, GetSchedule copies that set's entries from the
' in-memory WorkSchd, Schd and FlexWorkSchd arrays into the controls, then calls
' HoldCurrentScheduleData. Fixed schedules go through the seven per-day Load methods. The seven
' SaveWorkSchedule methods go the other way, each writing one day's controls to the row for that
' day and the selected set. SetDefaultWorkSchedule fills the same day controls with a preset week
' instead of stored data.
Imports frmTimeAttd.clsTimeAttd
Imports clsLogs

Partial Public Class frmTimeAttd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies one day's values into the Sunday controls with no checks. Assigning SelectedIndex
    ''' outside -1 to Items.Count - 1 throws ArgumentOutOfRangeException, so DayType must be a valid
    ''' index into cboTA_WS_Sun_DayType. The time strings go into the text boxes exactly as given.
    ''' The six sibling Load methods below do the same for their own day's controls.
    ''' </summary>
    Private Sub LoadSundaySchedule(DayType As Integer, WorkIn As String, LunchOut As String,
                                   LunchIn As String, WorkOut As String, OTStart As String, OTEnds As String)
        cboTA_WS_Sun_DayType.SelectedIndex = DayType
        txtTA_WS_Sun_WorkIn.Text = WorkIn
        txtTA_WS_Sun_LunchOut.Text = LunchOut
        txtTA_WS_Sun_LunchIn.Text = LunchIn
        txtTA_WS_Sun_WorkOut.Text = WorkOut
        txtTA_WS_Sun_OTStart.Text = OTStart
        txtTA_WS_Sun_OTEnd.Text = OTEnds
    End Sub

    ''' <summary>
    ''' Same as LoadSundaySchedule but for the Monday controls; GetSchedule feeds it day slot 0 of
    ''' the chosen set.
    ''' </summary>
    Private Sub LoadMondaySchedule(DayType As Integer, WorkIn As String, LunchOut As String,
                                   LunchIn As String, WorkOut As String, OTStart As String, OTEnds As String)
        cboTA_WS_Mon_DayType.SelectedIndex = DayType
        txtTA_WS_Mon_WorkIn.Text = WorkIn
        txtTA_WS_Mon_LunchOut.Text = LunchOut
        txtTA_WS_Mon_LunchIn.Text = LunchIn
        txtTA_WS_Mon_WorkOut.Text = WorkOut
        txtTA_WS_Mon_OTStart.Text = OTStart
        txtTA_WS_Mon_OTEnd.Text = OTEnds
    End Sub

    ''' <summary>
    ''' Tuesday version of the day loader; GetSchedule feeds it day slot 1.
    ''' </summary>
    Private Sub LoadTuesdaySchedule(DayType As Integer, WorkIn As String, LunchOut As String,
                                    LunchIn As String, WorkOut As String, OTStart As String, OTEnds As String)
        cboTA_WS_Tue_DayType.SelectedIndex = DayType
        txtTA_WS_Tue_WorkIn.Text = WorkIn
        txtTA_WS_Tue_LunchOut.Text = LunchOut
        txtTA_WS_Tue_LunchIn.Text = LunchIn
        txtTA_WS_Tue_WorkOut.Text = WorkOut
        txtTA_WS_Tue_OTStart.Text = OTStart
        txtTA_WS_Tue_OTEnd.Text = OTEnds
    End Sub
    ''' <summary>
    ''' Wednesday version of the day loader; GetSchedule feeds it day slot 2.
    ''' </summary>
    Private Sub LoadWednesdaySchedule(DayType As Integer, WorkIn As String, LunchOut As String,
                                   LunchIn As String, WorkOut As String, OTStart As String, OTEnds As String)
        cboTA_WS_Wed_DayType.SelectedIndex = DayType
        txtTA_WS_Wed_WorkIn.Text = WorkIn
        txtTA_WS_Wed_LunchOut.Text = LunchOut
        txtTA_WS_Wed_LunchIn.Text = LunchIn
        txtTA_WS_Wed_WorkOut.Text = WorkOut
        txtTA_WS_Wed_OTStart.Text = OTStart
        txtTA_WS_Wed_OTEnd.Text = OTEnds
    End Sub

    ''' <summary>
    ''' Thursday version of the day loader; GetSchedule feeds it day slot 3.
    ''' </summary>
    Private Sub LoadThursdaySchedule(DayType As Integer, WorkIn As String, LunchOut As String,
                                   LunchIn As String, WorkOut As String, OTStart As String, OTEnds As String)
        cboTA_WS_Thu_DayType.SelectedIndex = DayType
        txtTA_WS_Thu_WorkIn.Text = WorkIn
        txtTA_WS_Thu_LunchOut.Text = LunchOut
        txtTA_WS_Thu_LunchIn.Text = LunchIn
        txtTA_WS_Thu_WorkOut.Text = WorkOut
        txtTA_WS_Thu_OTStart.Text = OTStart
        txtTA_WS_Thu_OTEnd.Text = OTEnds
    End Sub

    ''' <summary>
    ''' Friday version of the day loader; GetSchedule feeds it day slot 4.
    ''' </summary>
    Private Sub LoadFridaySchedule(DayType As Integer, WorkIn As String, LunchOut As String,
                                   LunchIn As String, WorkOut As String, OTStart As String, OTEnds As String)
        cboTA_WS_Fri_DayType.SelectedIndex = DayType
        txtTA_WS_Fri_WorkIn.Text = WorkIn
        txtTA_WS_Fri_LunchOut.Text = LunchOut
        txtTA_WS_Fri_LunchIn.Text = LunchIn
        txtTA_WS_Fri_WorkOut.Text = WorkOut
        txtTA_WS_Fri_OTStart.Text = OTStart
        txtTA_WS_Fri_OTEnd.Text = OTEnds
    End Sub

    ''' <summary>
    ''' Saturday version of the day loader; GetSchedule feeds it day slot 5, and Sunday is slot 6.
    ''' </summary>
    Private Sub LoadSaturdaySchedule(DayType As Integer, WorkIn As String, LunchOut As String,
                                     LunchIn As String, WorkOut As String, OTStart As String, OTEnds As String)
        cboTA_WS_Sat_DayType.SelectedIndex = DayType
        txtTA_WS_Sat_WorkIn.Text = WorkIn
        txtTA_WS_Sat_LunchOut.Text = LunchOut
        txtTA_WS_Sat_LunchIn.Text = LunchIn
        txtTA_WS_Sat_WorkOut.Text = WorkOut
        txtTA_WS_Sat_OTStart.Text = OTStart
        txtTA_WS_Sat_OTEnd.Text = OTEnds
    End Sub
    ''' <summary>
    ''' Fills the controls for schedule set WorkSchdSet from the in-memory arrays. Type picks the
    ''' fixed or flexible layout, and any other value leaves every control unchanged. WorkSchdSet is
    ''' used as given, so the caller must pass the 1-based set number that indexes WorkSchd, Schd
    ''' and FlexWorkSchd.
    ''' </summary>
    Private Sub GetSchedule(ByVal WorkSchdSet As Integer, Type As String)
        If Type = "FIX" Then
            ' The second WorkSchd index is a day slot counted from Monday (0) to Sunday (6). That
            ' is why Sunday is loaded last, even though it comes first in the Save methods.
            LoadMondaySchedule(WorkSchd(WorkSchdSet, 0).WorkSchd_Type, WorkSchd(WorkSchdSet, 0).WorkSchd_WorkIn,
               WorkSchd(WorkSchdSet, 0).WorkSchd_LunchOut, WorkSchd(WorkSchdSet, 0).WorkSchd_LunchIn,
               WorkSchd(WorkSchdSet, 0).WorkSchd_WorkOut, WorkSchd(WorkSchdSet, 0).WorkSchd_OTStart,
               WorkSchd(WorkSchdSet, 0).WorkSchd_OTEnd)

            LoadTuesdaySchedule(WorkSchd(WorkSchdSet, 1).WorkSchd_Type, WorkSchd(WorkSchdSet, 1).WorkSchd_WorkIn,
               WorkSchd(WorkSchdSet, 1).WorkSchd_LunchOut, WorkSchd(WorkSchdSet, 1).WorkSchd_LunchIn,
               WorkSchd(WorkSchdSet, 1).WorkSchd_WorkOut, WorkSchd(WorkSchdSet, 1).WorkSchd_OTStart,
               WorkSchd(WorkSchdSet, 1).WorkSchd_OTEnd)
            LoadWednesdaySchedule(WorkSchd(WorkSchdSet, 2).WorkSchd_Type, WorkSchd(WorkSchdSet, 2).WorkSchd_WorkIn,
               WorkSchd(WorkSchdSet, 2).WorkSchd_LunchOut, WorkSchd(WorkSchdSet, 2).WorkSchd_LunchIn,
               WorkSchd(WorkSchdSet, 2).WorkSchd_WorkOut, WorkSchd(WorkSchdSet, 2).WorkSchd_OTStart,
               WorkSchd(WorkSchdSet, 2).WorkSchd_OTEnd)
            LoadThursdaySchedule(WorkSchd(WorkSchdSet, 3).WorkSchd_Type, WorkSchd(WorkSchdSet, 3).WorkSchd_WorkIn,
               WorkSchd(WorkSchdSet, 3).WorkSchd_LunchOut, WorkSchd(WorkSchdSet, 3).WorkSchd_LunchIn,
               WorkSchd(WorkSchdSet, 3).WorkSchd_WorkOut, WorkSchd(WorkSchdSet, 3).WorkSchd_OTStart,
               WorkSchd(WorkSchdSet, 3).WorkSchd_OTEnd)
            LoadFridaySchedule(WorkSchd(WorkSchdSet, 4).WorkSchd_Type, WorkSchd(WorkSchdSet, 4).WorkSchd_WorkIn,
               WorkSchd(WorkSchdSet, 4).WorkSchd_LunchOut, WorkSchd(WorkSchdSet, 4).WorkSchd_LunchIn,
               WorkSchd(WorkSchdSet, 4).WorkSchd_WorkOut, WorkSchd(WorkSchdSet, 4).WorkSchd_OTStart,
               WorkSchd(WorkSchdSet, 4).WorkSchd_OTEnd)
            LoadSaturdaySchedule(WorkSchd(WorkSchdSet, 5).WorkSchd_Type, WorkSchd(WorkSchdSet, 5).WorkSchd_WorkIn,
               WorkSchd(WorkSchdSet, 5).WorkSchd_LunchOut, WorkSchd(WorkSchdSet, 5).WorkSchd_LunchIn,
               WorkSchd(WorkSchdSet, 5).WorkSchd_WorkOut, WorkSchd(WorkSchdSet, 5).WorkSchd_OTStart,
               WorkSchd(WorkSchdSet, 5).WorkSchd_OTEnd)
            LoadSundaySchedule(WorkSchd(WorkSchdSet, 6).WorkSchd_Type, WorkSchd(WorkSchdSet, 6).WorkSchd_WorkIn,
               WorkSchd(WorkSchdSet, 6).WorkSchd_LunchOut, WorkSchd(WorkSchdSet, 6).WorkSchd_LunchIn,
               WorkSchd(WorkSchdSet, 6).WorkSchd_WorkOut, WorkSchd(WorkSchdSet, 6).WorkSchd_OTStart,
               WorkSchd(WorkSchdSet, 6).WorkSchd_OTEnd)
            ' Called only after all seven days are in the controls, so it runs on the fully loaded
            ' fixed schedule.
            HoldCurrentScheduleData("FIX")
            ' The two grace values are stored per set in Schd, not per day.
            nudGraceWLIn.Value = Schd(WorkSchdSet).GPWorkLunchIn
            nudGraceOTValid.Value = Schd(WorkSchdSet).GPOTValid
        ElseIf Type = "FLEX" Then
            nudAttd_WS_Flex_TWork_Hour.Value = FlexWorkSchd(WorkSchdSet).TotalWorkHours_Hours
            nudAttd_WS_Flex_TWork_Min.Value = FlexWorkSchd(WorkSchdSet).TotalWorkHours_Min
            ' "9999" marks a flexible set with no fixed start time. In that case the start time
            ' and the two grace values are not copied, so those controls keep whatever they held
            ' before.
            If FlexWorkSchd(WorkSchdSet).StartWorkTime <> "9999" Then
                chkAttd_WS_Flex_EnableStartWork.Checked = True
                txtAttd_WS_Flex_StartWorkTime.Text = FlexWorkSchd(WorkSchdSet).StartWorkTime
                nudAttd_WS_Flex_GraceBefore.Value = FlexWorkSchd(WorkSchdSet).GraceBeforeStart
                nudAttd_WS_Flex_GraceAfter.Value = FlexWorkSchd(WorkSchdSet).GraceAfterStart
            Else
                chkAttd_WS_Flex_EnableStartWork.Checked = False
                DisableStartWorkTime()
            End If

            ' A break duration of 0 or less counts as no break calculation, and the duration
            ' control is then left as it was.
            If FlexWorkSchd(WorkSchdSet).BreakDuration > 0 Then
                chkAttd_WS_Flex_EnableBreakCalc.Checked = True
                nudAttd_WS_Flex_BreakDuration.Value = FlexWorkSchd(WorkSchdSet).BreakDuration
            Else
                chkAttd_WS_Flex_EnableBreakCalc.Checked = False
                DisableBreakDuration()
            End If

            ' Overtime is on only when MaxOTDuration is above 0. The minimum-start value is loaded
            ' only in that case.
            If FlexWorkSchd(WorkSchdSet).MaxOTDuration > 0 Then
                chkAttd_WS_Flex_EnableOT.Checked = True
                nudAttd_WS_Flex_MaxOTDuration.Value = FlexWorkSchd(WorkSchdSet).MaxOTDuration
                nudAttd_WS_Flex_MinDurationStart.Value = FlexWorkSchd(WorkSchdSet).MinOTDurationStart
            Else
                chkAttd_WS_Flex_EnableOT.Checked = False
                DisableOT()
            End If
            ' As in the fixed branch, this runs only after every flexible control has been set.
            HoldCurrentScheduleData("FLEX")
        End If
    End Sub
    ''' <summary>
    ''' Combo index n stands for set n + 1. For example, index 5 loads set 6 and reads Schd(6).Type.
    ''' With no selection (index -1), or an index above 9, no Case matches and nothing happens.
    ''' </summary>
    Private Sub cboTA_WS_WSSet_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTA_WS_WSSet.SelectedIndexChanged
        Dim WorkSchdSetSelected As Integer = cboTA_WS_WSSet.SelectedIndex + 1

        Select Case cboTA_WS_WSSet.SelectedIndex
            ' Indices 0 to 3 always bring the fixed panel to the front and call SetWSControl("D"c)
            ' before loading. The type passed to GetSchedule is still read from Schd, so a set
            ' stored as FLEX would fill the flexible controls instead.
            Case 0 To 3
                'show fixed schedule
                pnlAttd_FixedSchd.BringToFront()
                SetWSControl("D"c)
                Call GetSchedule(WorkSchdSetSelected, Schd(cboTA_WS_WSSet.SelectedIndex + 1).Type)
            ' Indices 4 to 9 choose the control setup from the stored type, and they load before
            ' that setup call. This range does not bring any panel to the front.
            Case 4 To 9
                'fixed or flexible time schedule
                If Schd(cboTA_WS_WSSet.SelectedIndex + 1).Type = "FIX" Then
                    Call GetSchedule(WorkSchdSetSelected, Schd(cboTA_WS_WSSet.SelectedIndex + 1).Type)
                    SetWSControl("D"c)
                Else
                    ' Any type other than "FIX" takes this path. GetSchedule only fills controls
                    ' for "FLEX", so with any other type only the flexible control setup runs.
                    Call GetSchedule(WorkSchdSetSelected, Schd(cboTA_WS_WSSet.SelectedIndex + 1).Type)
                    SetWSControl_FlexibleSchd("D"c)
                End If

        End Select
    End Sub
    ''' <summary>
    ''' Writes a preset week into the fixed-schedule day controls only. The flexible controls, the
    ''' grace values and the arrays are not touched, and nothing is saved.
    ''' </summary>
    Private Sub SetDefaultWorkSchedule()

        'Default work schedule
        LoadSundaySchedule(1, "0000", "0000", "0000", "0000", "0000", "0000")
        ' Monday to Saturday use day type index 0 with 0830-1230 work, 1330-1800 work, and no
        ' overtime ("0000"). Sunday above uses index 1 with every time "0000".
        LoadMondaySchedule(0, "0830", "1230", "1330", "1800", "0000", "0000")
        LoadTuesdaySchedule(0, "0830", "1230", "1330", "1800", "0000", "0000")
        LoadWednesdaySchedule(0, "0830", "1230", "1330", "1800", "0000", "0000")
        LoadThursdaySchedule(0, "0830", "1230", "1330", "1800", "0000", "0000")
        LoadFridaySchedule(0, "0830", "1230", "1330", "1800", "0000", "0000")
        LoadSaturdaySchedule(0, "0830", "1230", "1330", "1800", "0000", "0000")

        ' Assigned after all seven loads, so whatever ChangesCount holds once they finish is
        ' replaced by 100.
        ChangesCount = 100
    End Sub
    ''' <summary>
    ''' Updates the Sunday row of the set selected in cboTA_WS_WSSet from the Sunday controls. The
    ''' other six Save methods differ only in the day name and controls. None of them updates the
    ''' in-memory WorkSchd array, so GetSchedule keeps showing the values that were loaded earlier
    ''' until that array is reloaded elsewhere.
    ''' </summary>
    Private Sub SaveWorkScheduleSunday()

        Dim stSQLComm As String
        Dim objDBT As clsDB.clsDatabase

        ' The day type is written as the combo's SelectedIndex inside quotes, so no selection
        ' writes '-1'. Each text value has its single quotes doubled so it stays inside its quoted
        ' literal. The set number is SelectedIndex + 1, the same 1-based numbering GetSchedule
        ' uses, so with no set selected the WHERE clause asks for set 0.
        stSQLComm = "UPDATE TimeAttd_WorkSchd " &
        "SET WorkSchd_Type = '" & cboTA_WS_Sun_DayType.SelectedIndex & "', " &
        "WorkSchd_WorkIN = '" & Replace(txtTA_WS_Sun_WorkIn.Text, "'", "''") & "', " &
        "WorkSchd_LunchOUT = '" & Replace(txtTA_WS_Sun_LunchOut.Text, "'", "''") & "', " &
        "WorkSchd_LunchIN = '" & Replace(txtTA_WS_Sun_LunchIn.Text, "'", "''") & "', " &
        "WorkSchd_WorkOUT = '" & Replace(txtTA_WS_Sun_WorkOut.Text, "'", "''") & "', " &
        "WorkSchd_OTStart = '" & Replace(txtTA_WS_Sun_OTStart.Text, "'", "''") & "', " &
        "WorkSchd_OTEnd = '" & Replace(txtTA_WS_Sun_OTEnd.Text, "'", "''") & "' " &
        "WHERE WorkSchd_Day = 'Sunday' AND WorkSchd_Set = '" & cboTA_WS_WSSet.SelectedIndex + 1 & "'"

        ' A new database object is created for every save, and DBServer is set before any command
        ' runs. The object is created before the Try block, so a failure here is not caught by the
        ' handlers below.
        objDBT = New clsDB.clsDatabase
        objDBT.DBServer = DBPath
        Try
            ' A False result shows a message and logs the full SQL text. An exception shows a
            ' message and logs the exception text. Close runs in both cases.
            If objDBT.ExecuteSQLCommand(stSQLComm) = False Then
                MsgBox("Unable to update Sunday work schedule", MsgBoxStyle.Information, "MAIS Client")
                LOG.WriteErrLog(0, "frmTimeAttd - SaveWorkScheduleSunday : " & "Failed to update info to TimeAttd_WorkSchd table <" & stSQLComm & ">")
            End If
        Catch ex As Exception
            MsgBox("Unable to update Sunday work schedule", MsgBoxStyle.Information, "MAIS Client")
            LOG.WriteErrLog(0, "frmTimeAttd - SaveWorkScheduleSunday : " & ex.Message)
        Finally
            ' Runs on success, on a False result and after an exception.
            objDBT.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Monday counterpart of SaveWorkScheduleSunday, writing the Mon controls to the 'Monday' row
    ''' of the selected set.
    ''' </summary>
    Private Sub SaveWorkScheduleMonday()

        Dim stSQLComm As String
        Dim objDBT As clsDB.clsDatabase
        ' Built the same way as the Sunday command: quoted day type index, quote-doubled times,
        ' and set number SelectedIndex + 1.
        stSQLComm = "UPDATE TimeAttd_WorkSchd " &
        "SET WorkSchd_Type = '" & cboTA_WS_Mon_DayType.SelectedIndex & "', " &
        "WorkSchd_WorkIN = '" & Replace(txtTA_WS_Mon_WorkIn.Text, "'", "''") & "', " &
        "WorkSchd_LunchOUT = '" & Replace(txtTA_WS_Mon_LunchOut.Text, "'", "''") & "', " &
        "WorkSchd_LunchIN = '" & Replace(txtTA_WS_Mon_LunchIn.Text, "'", "''") & "', " &
        "WorkSchd_WorkOUT = '" & Replace(txtTA_WS_Mon_WorkOut.Text, "'", "''") & "', " &
        "WorkSchd_OTStart = '" & Replace(txtTA_WS_Mon_OTStart.Text, "'", "''") & "', " &
        "WorkSchd_OTEnd = '" & Replace(txtTA_WS_Mon_OTEnd.Text, "'", "''") & "' " &
        "WHERE WorkSchd_Day = 'Monday' AND WorkSchd_Set = '" & cboTA_WS_WSSet.SelectedIndex + 1 & "'"

        objDBT = New clsDB.clsDatabase
        objDBT.DBServer = DBPath
        Try
            ' A False result logs the whole SQL text, while an exception logs only its message.
            ' Either way the user sees the same notice, and Close still runs.
            If objDBT.ExecuteSQLCommand(stSQLComm) = False Then
                MsgBox("Unable to update Monday work schedule", MsgBoxStyle.Information, "MAIS Client")
                LOG.WriteErrLog(0, "frmTimeAttd - SaveWorkScheduleMonday : " & "Failed to update info to TimeAttd_WorkSchd table <" & stSQLComm & ">")
            End If
        Catch ex As Exception
            MsgBox("Unable to update Monday work schedule", MsgBoxStyle.Information, "MAIS Client")
            LOG.WriteErrLog(0, "frmTimeAttd - SaveWorkScheduleMonday() : " & ex.Message)
        Finally
            objDBT.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Tuesday counterpart: writes the Tue controls to the 'Tuesday' row of the selected set, with
    ''' the same failure handling.
    ''' </summary>
    Private Sub SaveWorkScheduleTuesday()

        Dim stSQLComm As String
        Dim objDBT As clsDB.clsDatabase

        stSQLComm = "UPDATE TimeAttd_WorkSchd " &
        "SET WorkSchd_Type = '" & cboTA_WS_Tue_DayType.SelectedIndex & "', " &
        "WorkSchd_WorkIN = '" & Replace(txtTA_WS_Tue_WorkIn.Text, "'", "''") & "', " &
        "WorkSchd_LunchOUT = '" & Replace(txtTA_WS_Tue_LunchOut.Text, "'", "''") & "', " &
        "WorkSchd_LunchIN = '" & Replace(txtTA_WS_Tue_LunchIn.Text, "'", "''") & "', " &
        "WorkSchd_WorkOUT = '" & Replace(txtTA_WS_Tue_WorkOut.Text, "'", "''") & "', " &
        "WorkSchd_OTStart = '" & Replace(txtTA_WS_Tue_OTStart.Text, "'", "''") & "', " &
        "WorkSchd_OTEnd = '" & Replace(txtTA_WS_Tue_OTEnd.Text, "'", "''") & "' " &
        "WHERE WorkSchd_Day = 'Tuesday' AND WorkSchd_Set = '" & cboTA_WS_WSSet.SelectedIndex + 1 & "'"

        objDBT = New clsDB.clsDatabase
        objDBT.DBServer = DBPath
        Try
            If objDBT.ExecuteSQLCommand(stSQLComm) = False Then
                MsgBox("Unable to update Tuesday work schedule", MsgBoxStyle.Information, "MAIS Client")
                LOG.WriteErrLog(0, "frmTimeAttd - SaveWorkScheduleTuesday : " & "Failed to update info to TimeAttd_WorkSchd table <" & stSQLComm & ">")
            End If
        Catch ex As Exception
            MsgBox("Unable to update Tuesday work schedule", MsgBoxStyle.Information, "MAIS Client")
            LOG.WriteErrLog(0, "frmTimeAttd - SaveWorkScheduleTuesday : " & ex.Message)
        Finally
            objDBT.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Wednesday counterpart: writes the Wed controls to the 'Wednesday' row of the selected set,
    ''' with the same failure handling.
    ''' </summary>
    Private Sub SaveWorkScheduleWednesday()

        Dim stSQLComm As String
        Dim objDBT As clsDB.clsDatabase
        stSQLComm = "UPDATE TimeAttd_WorkSchd " &
        "SET WorkSchd_Type = '" & cboTA_WS_Wed_DayType.SelectedIndex & "', " &
        "WorkSchd_WorkIN = '" & Replace(txtTA_WS_Wed_WorkIn.Text, "'", "''") & "', " &
        "WorkSchd_LunchOUT = '" & Replace(txtTA_WS_Wed_LunchOut.Text, "'", "''") & "', " &
        "WorkSchd_LunchIN = '" & Replace(txtTA_WS_Wed_LunchIn.Text, "'", "''") & "', " &
        "WorkSchd_WorkOUT = '" & Replace(txtTA_WS_Wed_WorkOut.Text, "'", "''") & "', " &
        "WorkSchd_OTStart = '" & Replace(txtTA_WS_Wed_OTStart.Text, "'", "''") & "', " &
        "WorkSchd_OTEnd = '" & Replace(txtTA_WS_Wed_OTEnd.Text, "'", "''") & "' " &
        "WHERE WorkSchd_Day = 'Wednesday' AND WorkSchd_Set = '" & cboTA_WS_WSSet.SelectedIndex + 1 & "'"

        objDBT = New clsDB.clsDatabase
        objDBT.DBServer = DBPath
        Try
            If objDBT.ExecuteSQLCommand(stSQLComm) = False Then
                MsgBox("Unable to update Wednesday work schedule", MsgBoxStyle.Information, "MAIS Client")
                LOG.WriteErrLog(0, "frmTimeAttd - SaveWorkScheduleWednesday : " & "Failed to update info to TimeAttd_WorkSchd table <" & stSQLComm & ">")
            End If
        Catch ex As Exception
            MsgBox("Unable to update Wednesday work schedule", MsgBoxStyle.Information, "MAIS Client")
            LOG.WriteErrLog(0, "frmTimeAttd - SaveWorkScheduleWednesday : " & ex.Message)
        Finally
            objDBT.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Thursday counterpart: writes the Thu controls to the 'Thursday' row of the selected set,
    ''' with the same failure handling.
    ''' </summary>
    Private Sub SaveWorkScheduleThursday()

        Dim stSQLComm As String
        Dim objDBT As clsDB.clsDatabase
        stSQLComm = "UPDATE TimeAttd_WorkSchd " &
        "SET WorkSchd_Type = '" & cboTA_WS_Thu_DayType.SelectedIndex & "', " &
        "WorkSchd_WorkIN = '" & Replace(txtTA_WS_Thu_WorkIn.Text, "'", "''") & "', " &
        "WorkSchd_LunchOut = '" & Replace(txtTA_WS_Thu_LunchOut.Text, "'", "''") & "', " &
        "WorkSchd_LunchIN = '" & Replace(txtTA_WS_Thu_LunchIn.Text, "'", "''") & "', " &
        "WorkSchd_WorkOUT = '" & Replace(txtTA_WS_Thu_WorkOut.Text, "'", "''") & "', " &
        "WorkSchd_OTStart = '" & Replace(txtTA_WS_Thu_OTStart.Text, "'", "''") & "', " &
        "WorkSchd_OTEnd = '" & Replace(txtTA_WS_Thu_OTEnd.Text, "'", "''") & "' " &
        "WHERE WorkSchd_Day = 'Thursday' AND WorkSchd_Set = '" & cboTA_WS_WSSet.SelectedIndex + 1 & "'"

        objDBT = New clsDB.clsDatabase
        objDBT.DBServer = DBPath
        Try
            If objDBT.ExecuteSQLCommand(stSQLComm) = False Then
                MsgBox("Unable to update Thursday work schedule", MsgBoxStyle.Information, "MAIS Client")
                LOG.WriteErrLog(0, "frmTimeAttd - SaveWorkScheduleThursday : " & "Failed to update info to TimeAttd_WorkSchd table <" & stSQLComm & ">")
            End If
        Catch ex As Exception
            MsgBox("Unable to update Thursday work schedule", MsgBoxStyle.Information, "MAIS Client")
            LOG.WriteErrLog(0, "frmTimeAttd - SaveWorkScheduleThursday : " & ex.Message)
        Finally
            objDBT.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Friday counterpart: writes the Fri controls to the 'Friday' row of the selected set, with
    ''' the same failure handling.
    ''' </summary>
    Private Sub SaveWorkScheduleFriday()

        Dim stSQLComm As String
        Dim objDBT As clsDB.clsDatabase
        stSQLComm = "UPDATE TimeAttd_WorkSchd " &
        "SET WorkSchd_Type = '" & cboTA_WS_Fri_DayType.SelectedIndex & "', " &
        "WorkSchd_WorkIN = '" & Replace(txtTA_WS_Fri_WorkIn.Text, "'", "''") & "', " &
        "WorkSchd_LunchOUT = '" & Replace(txtTA_WS_Fri_LunchOut.Text, "'", "''") & "', " &
        "WorkSchd_LunchIN = '" & Replace(txtTA_WS_Fri_LunchIn.Text, "'", "''") & "', " &
        "WorkSchd_WorkOUT = '" & Replace(txtTA_WS_Fri_WorkOut.Text, "'", "''") & "', " &
        "WorkSchd_OTStart = '" & Replace(txtTA_WS_Fri_OTStart.Text, "'", "''") & "', " &
        "WorkSchd_OTEnd = '" & Replace(txtTA_WS_Fri_OTEnd.Text, "'", "''") & "' " &
        "WHERE WorkSchd_Day = 'Friday' AND WorkSchd_Set = '" & cboTA_WS_WSSet.SelectedIndex + 1 & "'"

        objDBT = New clsDB.clsDatabase
        objDBT.DBServer = DBPath
        Try
            If objDBT.ExecuteSQLCommand(stSQLComm) = False Then
                MsgBox("Unable to update Friday work schedule", MsgBoxStyle.Information, "MAIS Client")
                LOG.WriteErrLog(0, "frmTimeAttd - SaveWorkScheduleFriday : " & "Failed to update info to TimeAttd_WorkSchd table <" & stSQLComm & ">")
            End If
        Catch ex As Exception
            MsgBox("Unable to update Friday work schedule", MsgBoxStyle.Information, "MAIS Client")
            LOG.WriteErrLog(0, "frmTimeAttd - SaveWorkScheduleFriday : " & ex.Message)
        Finally
            objDBT.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Saturday counterpart: writes the Sat controls to the 'Saturday' row of the selected set,
    ''' with the same failure handling.
    ''' </summary>
    Private Sub SaveWorkScheduleSaturday()

        Dim stSQLComm As String
        Dim objDBT As clsDB.clsDatabase
        ' The row key pairs the literal day name with the 1-based set number. For example, set
        ' combo index 2 updates WorkSchd_Day = 'Saturday' AND WorkSchd_Set = '3'.
        stSQLComm = "UPDATE TimeAttd_WorkSchd " &
        "SET WorkSchd_Type = '" & cboTA_WS_Sat_DayType.SelectedIndex & "', " &
        "WorkSchd_WorkIN = '" & Replace(txtTA_WS_Sat_WorkIn.Text, "'", "''") & "', " &
        "WorkSchd_LunchOUT = '" & Replace(txtTA_WS_Sat_LunchOut.Text, "'", "''") & "', " &
        "WorkSchd_LunchIN = '" & Replace(txtTA_WS_Sat_LunchIn.Text, "'", "''") & "', " &
        "WorkSchd_WorkOUT = '" & Replace(txtTA_WS_Sat_WorkOut.Text, "'", "''") & "', " &
        "WorkSchd_OTStart = '" & Replace(txtTA_WS_Sat_OTStart.Text, "'", "''") & "', " &
        "WorkSchd_OTEnd = '" & Replace(txtTA_WS_Sat_OTEnd.Text, "'", "''") & "' " &
        "WHERE WorkSchd_Day = 'Saturday' AND WorkSchd_Set = '" & cboTA_WS_WSSet.SelectedIndex + 1 & "'"

        objDBT = New clsDB.clsDatabase
        objDBT.DBServer = DBPath
        Try
            ' Only the boolean result is checked. Any other outcome of the UPDATE raises no
            ' message here.
            If objDBT.ExecuteSQLCommand(stSQLComm) = False Then
                MsgBox("Unable to update Saturday work schedule", MsgBoxStyle.Information, "MAIS Client")
                LOG.WriteErrLog(0, "frmTimeAttd - SaveWorkScheduleSaturday : " & "Failed to update info to TimeAttd_WorkSchd table <" & stSQLComm & ">")
            End If
        Catch ex As Exception
            MsgBox("Unable to update Saturday work schedule", MsgBoxStyle.Information, "MAIS Client")
            LOG.WriteErrLog(0, "frmTimeAttd - SaveWorkScheduleSaturday : " & ex.Message)
        Finally
            objDBT.Close()
        End Try
    End Sub
End Class
