' Runs the time-attendance window. On load it reads the schedule data, fills the reader lists and
' disables each tab whose ATD code is missing from the Attd rights string; the editor tab is also
' disabled unless the user's group tag is "Administrator". Each tab change sets up that page's
' controls. The reader page moves reader tags between an available list and a selected list, then
' rewrites TimeAttd_Device on save, with formMode switching between display ("D") and edit ("E").
' Database calls go through clsDB.clsDatabase, and each returned row is split on "|".
Imports System.Text.RegularExpressions

Imports System.Threading.ThreadState
Imports System.Threading.Thread

Imports System.Data.SqlClient

Imports frmReport


Partial Public Class frmTimeAttd
    Inherits System.Windows.Forms.Form


    '------------------------------------------------------------
    ' General variable for form
    '------------------------------------------------------------

    Private Structure WorkSchedule

        Dim WorkSchd_Day As Integer '0 - Default, 1-Monday, 2-Tuesday, ..., 7-Sunday
        Dim WorkSchd_Type As Integer 'Work Schd Type 0 - Working Day, 1 - Rest Day 
        Dim WorkSchd_WorkIn As String 'Work In Time
        Dim WorkSchd_LunchIn As String 'Lunch In Time
        Dim WorkSchd_LunchOut As String 'Lunch Out Time
        Dim WorkSchd_WorkOut As String 'Work Out Time
        Dim WorkSchd_OTStart As String 'Minimum Overtime Duration for consideration
        Dim WorkSchd_OTEnd As String 'When to Stop Overtime Duration i.e. 01:00, 02:00, ..13:00 etc

    End Structure
    ''' <summary>
    ''' Flexi-time settings are held as strings, so callers must parse hours, minutes and durations
    ''' before doing any time arithmetic with them.
    ''' </summary>
    Private Structure FlexWorkSchedule

        Dim TotalWorkHours_Hours As String 'Total Work Hours HH of a day Flexi Time
        Dim TotalWorkHours_Min As String 'Total Work Hours MM of a day Flexi Time
        Dim StartWorkTime As String 'Start Work Time
        Dim GraceBeforeStart As String 'Grace Time before Work Time (Before 00:00-23:59)
        Dim GraceAfterStart As String 'Grace Time after Work Time (After 00:00-23:59)
        Dim BreakDuration As String 'Break Duration
        Dim MaxOTDuration As String 'Max OT Duration
        Dim MinOTDurationStart As String 'Minimum Overtime Duration for consideration

    End Structure

    Private Structure Schedule

        Dim StaffNo As String
        Dim Type As String

        Dim GPWorkLunchIn As Integer 'Work Split into GP or Not (1-Single GP, 0-Work Split)
        Dim GPOTValid As Integer 'OT Validation with Daily Work Hours (0-Follow Daily Work Hours, 1-No Validation)

    End Structure
    ''' <summary>
    ''' InOutTime is a reference field, so a new structure holds Nothing here until an ArrayList is
    ''' assigned.
    ''' </summary>
    Public Structure StaffTransWork '(0) - In Time, (1) - Out Time, (True) - Work In, (False) - Work Out
        Dim InOutTime As ArrayList

    End Structure

    ''' <summary>
    ''' Lets users type a remark that is not yet in the combo list. Text that is new to the editing
    ''' control is added both to that control and to the column's item list, so the cell value
    ''' passes validation and later rows can pick it. It is also passed to StoreCurrentRemark, and
    ''' the cell is then set to the text. For example, typing "Half day" when only "MC" exists adds
    ''' "Half day" everywhere. Exceptions are logged and not rethrown.
    ''' </summary>
    Private Sub MyDataGridView_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvTA_AttdEditor_Data.CellValidating


        Try
            If TypeOf DirectCast(sender, DataGridView).EditingControl Is DataGridViewComboBoxEditingControl Then
                Dim CB As DataGridViewComboBoxEditingControl = DirectCast(DirectCast(sender, DataGridView).EditingControl, DataGridViewComboBoxEditingControl)

                If CB IsNot Nothing Then

                    Dim VRow As DataGridView = CB.EditingControlDataGridView
                    Dim NVal As Object = CB.Text

                    ' IndexOf returns -1 only when the typed text matches no existing item, so
                    ' known remarks are never added twice.
                    If CB.Items.IndexOf(NVal) = -1 Then

                        CB.Items.Add(NVal)

                        ' If the current column is not a combo column, DirectCast throws, and the
                        ' Catch below logs it.
                        Dim VColumn As DataGridViewComboBoxColumn = DirectCast(VRow.Columns(VRow.CurrentCell.ColumnIndex), DataGridViewComboBoxColumn)
                        If VColumn IsNot Nothing Then

                            VColumn.Items.Add(NVal)
                            StoreCurrentRemark(CStr(NVal))

                        End If
                    End If
                    ' Runs for both new and existing text, so the cell always ends up holding what
                    ' was typed.
                    VRow.CurrentCell.Value = NVal

                End If
            End If


        Catch ex As Exception
            LOG.WriteErrLog(0, "frmTimeAttd - MyDataGridView_CellValidating : " & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Cancels only the error whose message exactly matches the invalid-combo-value text, which can
    ''' arise when a typed remark reaches the cell before the list holds it. Any other data error
    ''' gets the grid's default handling.
    ''' </summary>
    Private Sub MyDataGridView_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgvTA_AttdEditor_Data.DataError

        If e.Exception.Message = "DataGridViewComboBoxCell value is not valid." Then

            e.Cancel = True

        End If

    End Sub

    ''' <summary>
    ''' Schedules are loaded before the reader lists and tab rights are applied, so later tab
    ''' handlers can use them.
    ''' </summary>
    Private Sub fTimeAttd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Load Shift Based on Daily Group
        LoadPersonnelSchedule()

        'Load Schedule Based on Daily Group
        LoadSchedule()

        'Load Work Schedule
        LoadWorkSchedule()
        LoadFlexWorkSchedule()

        populateReaderTA()
        populateSelectedReaderTA()


        formMode("D")

        ' Each check is a substring search on Attd. With "ATD10ATD30", for example, the Process,
        ' Editor and Reader tabs are disabled.
        If Attd.IndexOf("ATD10") < 0 Then Me.tbWorkSchd.Enabled = False 'Work Schedule
        If Attd.IndexOf("ATD20") < 0 Then Me.tbProcessAttd.Enabled = False 'Process Attd
        If Attd.IndexOf("ATD30") < 0 Then Me.tbAttdReport.Enabled = False 'Attd Report
        If Attd.IndexOf("ATD40") < 0 Then Me.tbAttdEditor.Enabled = False 'Attd Editor
        If Attd.IndexOf("ATD50") < 0 Then Me.tbAttdReader.Enabled = False 'Attd Reader
        ' GetUserAccessRight returns "" when it fails, so a failed lookup also disables the editor
        ' tab.
        If GetUserAccessRight(User) <> "Administrator" Then

            ' The editor page (index 3) is closed to non-administrators; it stays in place so that
            ' SelTab and the Case numbers in tabTimeAttd_SelectedIndexChanged keep their pages.
            Me.tbAttdEditor.Enabled = False


        End If
        ' The handler is called directly for tab 0 because setting SelectedIndex to its current
        ' value raises no SelectedIndexChanged event, and the first page would otherwise not be
        ' set up.
        If SelTab = 0 Then
            tabTimeAttd_SelectedIndexChanged(tabTimeAttd.Name, e)
        Else
            tabTimeAttd.SelectedIndex = SelTab

        End If


    End Sub
    ''' <summary>
    ''' Returns the first "|" field of the first SystemUser row for the user. It returns "" when the
    ''' query fails, finds no row or throws. The connection is closed in Finally on every path, and
    ''' single quotes in the name are doubled before the name is placed in the query.
    ''' </summary>
    Private Function GetUserAccessRight(ByVal User As String) As String

        Dim qString As String
        qString = "SELECT SysGroupTag FROM SystemUser WHERE Username = '" & Replace(User, "'", "''") & "'"

        Dim dList As New ArrayList
        Dim dbRec As New clsDB.clsDatabase

        dbRec.DBServer = DBPath

        Try
            If (Not dbRec.ExecuteSQLQuery(qString, dList)) Then
                MsgBox("Unable to get user access right", MsgBoxStyle.OkOnly, "MAIS Client")
                LOG.WriteErrLog(0, "frmTimeAttd - GetUserAccessRight : " & _
                                "Failed to retrieve info from SystemUser table <" & qString & ">")
            Else
                If dList.Count > 0 Then
                    Dim strArray() As String = Split(CStr(dList.Item(0)), "|")

                    Return strArray(0)
                End If

            End If
            Return ""

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmTimeAttd - GetUserAccessRight : " & ex.Message)
            Return ""
        Finally
            dbRec.Close()
        End Try

    End Function

    ''' <summary>
    ''' Shared close handler for the close buttons of four pages; the form is disposed straight
    ''' after closing.
    ''' </summary>
    Private Sub TA_Close_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTA_PAD_Close.Click,
        btnTA_Rpt_Close.Click, btnTA_WS_Close.Click, btnTA_AttdEditor_Close.Click
        Me.Close()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Tab indices map to pages: 0 work schedule, 1 process attendance, 2 report, 3 editor, 4
    ''' reader setup. The Load handler relies on this order through SelTab.
    ''' </summary>
    Private Sub tabTimeAttd_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabTimeAttd.SelectedIndexChanged
        Select Case tabTimeAttd.SelectedIndex
            Case 0
                SetWSControl("D"c)

                ' Makes sure a schedule set is selected, then calls the set handler directly so
                ' the page is refreshed even when the index was already 0.
                If Me.cboTA_WS_WSSet.SelectedIndex < 0 Then Me.cboTA_WS_WSSet.SelectedIndex = 0

                cboTA_WS_WSSet_SelectedIndexChanged(Me.cboTA_WS_WSSet.Name, e)

            Case 1


                SetPADControl("D"c)
                Me.rdoTA_PAD_Daily.Checked = True
                ' The default processing range runs from today to seven days ahead, at midnight on
                ' both ends.
                Me.dtpTA_PAD_EDate.Value = Date.Now.Date.AddDays(7)
                Me.dtpTA_PAD_SDate.Value = Date.Now.Date
                ' The month combo is zero-based, so month 3 maps to index 2.
                Me.cboTA_PAD_Month.SelectedIndex = Date.Now.Month - 1
                Me.nudTA_PAD_Year.Value = Date.Now.Year
                ' Shows the calendar's selected start date as dd/MM/yyyy.
                Me.txtTA_PAD_Date.Text = mtcTA_PAD_Date.SelectionRange.Start.Date.ToString("dd/MM/yyyy")

            Case 2


                LoadDepartment()
                LoadDoorUnit()
                LoadStaff_No_Name()

                Me.cboTA_Rpt_Type.SelectedIndex = 0
                Me.cboTA_Rpt_Monthly_Month.SelectedIndex = Date.Now.Month - 1
                Me.cboTA_Rpt_MonthSumm_Month.SelectedIndex = Date.Now.Month - 1
                Me.cboTA_Rpt_Daily_Remarks_From.SelectedIndex = 0

                Me.nudTA_Rpt_MonthSumm_Year.Value = Date.Now.Year
                Me.nudTA_Rpt_Monthly_Year.Value = Date.Now.Year

            Case 3

                ' The label is built from CStaff, so it follows whatever staff term that value
                ' holds.
                Me.lblTA_AttEditor_StaffNo.Text = CStaff & " No"
                Me.dtpTimeAttdEditor.Value = Date.Now

                LoadStaffNo()
                SetAttdEditorControl("D"c)

            Case 4


                ' Reloads both reader lists from the database and locks them, so list changes that
                ' were not saved are dropped whenever this tab is reopened.
                formMode("D")

        End Select

    End Sub
    ''' <summary>
    ''' Writes one audit row with the date as yyyyMMdd and the time as HHmmss in separate columns,
    ''' followed by user, data, machine name, form and action. VALUES is positional, so this order
    ''' must match the AuditTrail table. Failures are shown or logged and never thrown.
    ''' </summary>
    Private Sub AuditTrail(ByVal Data As String, ByVal Form As String, ByVal Action As String)

        Dim MachineName As String = My.Computer.Name
        Dim qstring As String = "INSERT INTO AuditTrail VALUES (" & _
        "'" & Date.Now.ToString("yyyyMMdd") & "', " & _
        "'" & Date.Now.ToString("HHmmss") & "', " & _
        "'" & Replace(User, "'", "''") & "', " & _
        "'" & Replace(Data, "'", "''") & "'," & _
        "'" & MachineName & "'," & _
        "'" & Replace(Form, "'", "''") & "'," & _
        "'" & Replace(Action, "'", "''") & "')"

        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath
        Try
            If Not db.ExecuteSQLCommand(qstring) Then
                MsgBox("Unable to insert data into Audit Trail", MsgBoxStyle.Critical)

                LOG.WriteErrLog(0, "frmTimeAttd- AuditTrail : " & _
                                "Failed to insert info to AuditTrail table <" & qstring & ">")
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmTimeAttd - AuditTrail : " & ex.Message)
        Finally
            db.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Records the current row's remark in column 3 before editing starts, keeping the value that
    ''' was there before any change.
    ''' </summary>
    Private Sub dgvTA_AttdEditor_Data_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvTA_AttdEditor_Data.CellBeginEdit
        CurRemark = CStr(dgvTA_AttdEditor_Data.CurrentRow.Cells(3).Value)

    End Sub

    ''' <summary>
    ''' Lists readers that match the QueryCtrlType_MF text but are not already attendance devices.
    ''' QueryCtrlType_MF is placed between FROM Reader and EXCEPT, so it must be empty or a clause
    ''' valid there. EXCEPT also removes duplicate tags.
    ''' </summary>
    Public Sub populateReaderTA()

        Dim qstring As String = "SELECT ReaderTag From Reader " & _
                                Me.QueryCtrlType_MF & _
                                " EXCEPT " & _
                                "(SELECT DeviceTag FROM TimeAttd_Device)"

        Dim dList As New ArrayList
        Dim dbRead As New clsDB.clsDatabase

        dbRead.DBServer = DBPath

        Try
            ' Even when the query fails the list is still cleared, so the user sees an empty list
            ' as well as the message.
            If (Not dbRead.ExecuteSQLQuery(qstring, dList)) Then
                MsgBox("Unable to retrieve data from Reader Table", MsgBoxStyle.Exclamation)
            End If

            lbxAvailableTimeAttdReader.Items.Clear()

            If dList.Count > 0 Then

                For n As Integer = 0 To dList.Count - 1

                    Dim strArray() As String = Split(CStr(dList(n)), "|")
                    lbxAvailableTimeAttdReader.Items.Add(strArray(0))
                Next

            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmTimeAttd-populateReaderTA : " & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Lists the saved attendance devices in reader unit order. The inner join drops any device tag
    ''' that has no matching Reader row.
    ''' </summary>
    Public Sub populateSelectedReaderTA()

        Dim qstring As String = "SELECT TimeAttd_Device.DeviceTag " &
        "FROM TimeAttd_Device " &
        " Join Reader ON " &
        " Reader.ReaderTag = TimeAttd_Device.DeviceTag " &
        " ORDER BY Reader.UNITNO"

        Dim dList As New ArrayList
        Dim dbRead As New clsDB.clsDatabase

        dbRead.DBServer = DBPath

        Try
            If (Not dbRead.ExecuteSQLQuery(qstring, dList)) Then
                MsgBox("Unable to retrieve data from TimeAttd_Device Table", MsgBoxStyle.Exclamation)
            End If

            lbxSelectedTimeAttdReader.Items.Clear()

            If dList.Count > 0 Then

                For n As Integer = 0 To dList.Count - 1

                    Dim strArray() As String = Split(CStr(dList(n)), "|")
                    lbxSelectedTimeAttdReader.Items.Add(strArray(0))

                Next

            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmTimeAttd - populateSelectedReaderTA : " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Replaces the whole TimeAttd_Device table: every row is deleted, then each tag in the
    ''' selected list is inserted in list order. If the delete fails nothing is inserted. A failed
    ''' insert stops the loop, leaving only the tags inserted before it.
    ''' </summary>
    Public Sub saveTimeAttd_Device()

        Dim commandTranDB As New clsDB.clsDatabase
        commandTranDB.DBServer = DBPath

        Dim qString As String
        Try
            qString = "DELETE FROM TimeAttd_Device"

            If Not commandTranDB.ExecuteSQLCommand(qString) Then
                MsgBox("Unable to delete TimeAttd_Device database.", MsgBoxStyle.Information)
                Exit Sub
            End If

            If lbxSelectedTimeAttdReader.Items.Count > 0 Then

                For n As Integer = 0 To lbxSelectedTimeAttdReader.Items.Count - 1

                    qString = "INSERT INTO TimeAttd_Device Values (" & "'" &
                               Replace(lbxSelectedTimeAttdReader.Items(n).ToString, "'", "''") & "')"

                    If Not commandTranDB.ExecuteSQLCommand(qString) Then
                        MsgBox("Unable to Insert data to TimeAttd_Device table.", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                Next

            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmTimeAttd - saveTimeAttd_Device : " & ex.Message)
            MsgBox("Unable to save TimeAttd_Device table.", MsgBoxStyle.Critical)
        End Try

    End Sub
    ''' <summary>
    ''' "D" reloads both lists from the database and locks editing. "E" unlocks the lists and
    ''' Add/Save/Cancel while leaving the lists as they are. Any other mode string does nothing.
    ''' </summary>
    Public Sub formMode(mode As String)

        Select Case mode

            Case "D"

                populateReaderTA()
                populateSelectedReaderTA()


                lbxAvailableTimeAttdReader.Enabled = False
                lbxSelectedTimeAttdReader.Enabled = False
                btnAddReaderTA.Enabled = False
                btnRemoveReaderTA.Enabled = False
                btnSaveTA_Device.Enabled = False
                btnCancelTA_Device.Enabled = False

                btnEditTA_Device.Enabled = True
                ' BringToFront puts each enabled button above any overlapping control on the page.
                btnEditTA_Device.BringToFront()
                btnCloseTA_Reader.Enabled = True
                btnCloseTA_Reader.BringToFront()


            Case "E"
                lbxAvailableTimeAttdReader.Enabled = True
                lbxSelectedTimeAttdReader.Enabled = True

                ' Remove starts enabled only when the selected list has something to remove.
                If lbxSelectedTimeAttdReader.Items.Count <= 0 Then
                    btnRemoveReaderTA.Enabled = False
                Else
                    btnRemoveReaderTA.Enabled = True
                End If

                btnAddReaderTA.Enabled = True
                btnSaveTA_Device.Enabled = True
                btnSaveTA_Device.BringToFront()
                btnCancelTA_Device.Enabled = True
                btnCancelTA_Device.BringToFront()
                btnEditTA_Device.Enabled = False
                btnCloseTA_Reader.Enabled = False


        End Select
    End Sub

    ''' <summary>
    ''' Moves the chosen tag from the available list to the selected list. Removal is by string
    ''' value, so the first matching item is taken out.
    ''' </summary>
    Private Sub btnAddReaderTA_Click(sender As Object, e As EventArgs) Handles btnAddReaderTA.Click
        If lbxAvailableTimeAttdReader.SelectedItem Is Nothing Then
            MsgBox("Please Select a Reader to be added from Time Attendance.", MsgBoxStyle.Exclamation)

        Else
            Me.lbxSelectedTimeAttdReader.Items.Add(lbxAvailableTimeAttdReader.SelectedItem.ToString)
            Me.lbxAvailableTimeAttdReader.Items.Remove(lbxAvailableTimeAttdReader.SelectedItem.ToString)
            Me.btnRemoveReaderTA.Enabled = True

        End If


    End Sub

    ''' <summary>
    ''' Moves the chosen tag back to the available list, and turns Remove off once the selected list
    ''' is empty.
    ''' </summary>
    Private Sub btnRemoveReaderTA_Click(sender As Object, e As EventArgs) Handles btnRemoveReaderTA.Click
        If lbxSelectedTimeAttdReader.SelectedItem Is Nothing Then
            MsgBox("Please Select a Reader to be removed from Time Attendance .", MsgBoxStyle.Exclamation)

        Else
            Me.lbxAvailableTimeAttdReader.Items.Add(lbxSelectedTimeAttdReader.SelectedItem.ToString)
            Me.lbxSelectedTimeAttdReader.Items.Remove(lbxSelectedTimeAttdReader.SelectedItem.ToString)
            '--------check for last item--------'
            If lbxSelectedTimeAttdReader.Items.Count = 0 Then Me.btnRemoveReaderTA.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' Saves only after a Yes answer, then returns to display mode, which reloads both lists from
    ''' what was stored.
    ''' </summary>
    Private Sub btnSaveTA_Device_Click(sender As Object, e As EventArgs) Handles btnSaveTA_Device.Click
        If MsgBox("Confirm to use selected reader as Time Attendance Reader ?", MsgBoxStyle.YesNo, "Time Attendance") = MsgBoxResult.Yes Then
            saveTimeAttd_Device()
            formMode("D")
        Else
            Exit Sub

        End If
    End Sub

    Private Sub btnEditTA_Device_Click(sender As Object, e As EventArgs) Handles btnEditTA_Device.Click
        formMode("E")

    End Sub

    Private Sub btnCancelTA_Device_Click(sender As Object, e As EventArgs) Handles btnCancelTA_Device.Click
        formMode("D")

    End Sub

    ''' <summary>
    ''' Unlike TA_Close_Click, this handler closes the form without calling Dispose afterwards.
    ''' </summary>
    Private Sub btnCloseTA_Reader_Click(sender As Object, e As EventArgs) Handles btnCloseTA_Reader.Click
        Me.Close()

    End Sub
End Class
