Imports clsDB
Imports clsLogs

Public Class frmTimer
    Dim SQL As New clsDatabase                      'Database class
    Dim LOG As New clsLogs.clsLogs                  'Log class
    ''' <summary>
    ''' Holds a cFormMode value and is changed only through SetControl.
    ''' </summary>
    Dim fCurrentMode As cFormMode                        'Form Mode, E = Edit, N = New, D = Default
    Dim Changes As Boolean = False                  'Check if changes is made

    ''' <summary>
    ''' Must be set before the form loads. Load hands it to the database class, and the report
    ''' viewer gets it too.
    ''' </summary>
    Public DBPath As String                         'Selected database

    ''' <summary>
    ''' The placeholder strings are compared exactly in Save, Leave and TextChanged; the text shown
    ''' and the checks must stay identical.
    ''' </summary>
    Private Const EnterTmrTag As String = "<Enter Timer Tag Name>"
    Private Const EnterTmrMsg As String = "<Enter Time>"
    Dim FrmTitle As String = "MAIS 2 Client"        'Form Title
    ''' <summary>
    ''' Written into every audit row, so it must be set before any change is saved.
    ''' </summary>
    Public User As String
    ''' <summary>
    ''' Set by frmTimerInfo when it closes: the saved timer tag, or "" when the save failed.
    ''' </summary>
    Public TimerTagName As String

    ' Name: tsbtnTmr_New_Click
    ' Inputs: sender - (ToolStripButton)
    '         e - (EventArgs)
    ' Returns: None
    ' Description: Function is used to set the form and controls to 'New' mode
    Private Sub tsbtnTmr_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnTmr_New.Click
        SetControl(cFormMode.New)
    End Sub

    ' Name: tsbtnTmr_Edit_Click
    ' Inputs: sender - (ToolStripButton)
    '         e - (EventArgs)
    ' Returns: None
    ' Description: Function is used to set the form and controls to 'Edit' mode
    Private Sub tsbtnTmr_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnTmr_Edit.Click
        ' The built-in tags are matched exactly as written, against the trimmed value loaded from
        ' the grid.
        If txtTmr_Tag.Text = "FreeAccTimer" Or txtTmr_Tag.Text = "NoAccTimer" Then
            'Default timer cannot be edited
            MsgBox("Default timer cannot be edited.")
        Else
            If txtTmr_Tag.Text = "" Then
                'Timer tag is not selected
                MsgBox("Please select a timer.")
            Else
                ' Editing a timer in use is still allowed. The user is only reminded to resend the
                ' Door Timer.
                If IsTmrUsed(txtTmr_Tag.Text) = True Then
                    'Timer is used by Reader
                    MsgBox("Timer is being used, remember to send the Door Timer after editting.")
                End If

                ' Changes must be cleared here because LoadTimerInfo writes real values into the
                ' text boxes, and TextChanged marks those as changes; without this reset, Cancel
                ' would always prompt.
                Changes = False
                SetControl(cFormMode.Edit)
            End If
        End If
    End Sub

    ' Name: tsbtnTmr_Del_Click
    ' Inputs: sender - (ToolStripButton)
    '         e - (EventArgs)
    ' Returns: None
    ' Description: Function is used to delete selected timer
    Private Sub tsbtnTmr_Del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnTmr_Del.Click
        ' The same built-in tags are protected from deletion.
        If txtTmr_Tag.Text = "FreeAccTimer" Or txtTmr_Tag.Text = "NoAccTimer" Then
            'Default timer cannot be deleted
            MsgBox("Default timer cannot be deleted.")
        Else
            If txtTmr_Tag.Text = "" Then
                'Timer tag is not selected
                MsgBox("Please select a timer.")
            Else
                ' Delete is refused while any reader references the timer, or when the lookup
                ' fails.
                If IsTmrUsed(txtTmr_Tag.Text) = True Then
                    'Timer is used by Reader
                    MsgBox("Timer is being used, delete will not be proceeded.")
                Else
                    DeleteTimer(txtTmr_Tag.Text)
                End If
            End If
        End If
    End Sub

    ' Name: tsbtnTmr_Save_Click
    ' Inputs: sender - (ToolStripButton)
    '         e - (EventArgs)
    ' Returns: None
    ' Description: Function is used to save selected timer
    Private Sub tsbtnTmr_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnTmr_Save.Click
        Dim TmrTxt1 As String
        Dim TmrTxt2 As String
        Dim i As Integer

        ' Both the placeholder and an empty tag are rejected here, since Save can be clicked
        ' without the tag box losing focus.
        If txtTmr_Tag.Text = EnterTmrTag Or txtTmr_Tag.Text = "" Then
            'User did not enter the Tag name
            MsgBox("The timer tag is not entered, please enter a valid tag name", vbExclamation, "MAIS - Client")
            txtTmr_Tag.Focus()
            Exit Sub
        End If

        ' Every time field must be replaced from the placeholder. An unused window is entered as
        ' '0000'.
        If (txtTmr_ST1.Text = EnterTmrMsg Or _
            txtTmr_ST2.Text = EnterTmrMsg Or _
            txtTmr_ET1.Text = EnterTmrMsg Or _
            txtTmr_ET2.Text = EnterTmrMsg) Then
            'User did not enter the time fields
            MsgBox("One of the time for the timers is not enter, please enter the time and if not use then enter '0000'", vbExclamation, "MAIS - Client")
            Exit Sub
        End If

        ' Each time must have 4 digits (HHmm), as checked when a time box loses focus.
        If Not (txtTmr_ST1.Text.Length = 4 And txtTmr_ST2.Text.Length = 4 And _
                txtTmr_ET1.Text.Length = 4 And txtTmr_ET2.Text.Length = 4) Then
            MsgBox("Please enter time in 24-hour format (i.e. 1300, etc.)", vbExclamation, "MAIS - Timer")
            Exit Sub
        End If

        For i = 0 To dgvTmr.Rows.Count - 1
            ' Cells(0) is the Timer Tag column from the PopulateTimer query.
            TmrTxt1 = dgvTmr.Rows(i).Cells(0).Value.ToString
            TmrTxt2 = txtTmr_Tag.Text

            ' Tags are compared case-insensitively, so "Door1" and "DOOR1" count as duplicates. In
            ' Edit mode the tag box is disabled and always matches its own row, so the check is
            ' skipped.
            If TmrTxt1.ToUpper = TmrTxt2.ToUpper Then
                If Not fCurrentMode = cFormMode.Edit Then
                    'The timer tag has been used, used a differnent tag name
                    MsgBox("The specified tag has been used", vbExclamation, "MAIS - Timer")
                    Exit Sub
                End If
            End If
        Next i

        'Save the timer
        SaveTimer(txtTmr_Tag.Text)
    End Sub

    ' Name: tsbtnTmr_Close_Click
    ' Inputs: sender - (ToolStripButton)
    '         e - (EventArgs)
    ' Returns: None
    ' Description: Function is used to close the form
    Private Sub tsbtnTmr_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnTmr_Close.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ' Name: tsbtnTmr_Report_Click
    ' Inputs: sender - (ToolStripButton)
    '         e - (EventArgs)
    ' Returns: None
    ' Description: Function is used to show the Timer report
    Private Sub tsbtnTmr_Report_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnTmr_Report.Click
        Dim Report As New frmReport.frmReportViewer

        ' The report reads from the same database as this form.
        Report.DBPath = DBPath
        Report.WhichReport = frmReport.eReports.TimerReport

        ' Shown modally with this form as owner, so the timer list cannot change while the report
        ' is open.
        Report.ShowDialog(Me)
        Report.Dispose()
    End Sub

    ' Name: SetControl
    ' Inputs: Mode (cFormMode) - Holds the mode to set the controls
    ' Returns: None
    ' Description: Function is used to set the buttons and controls according to 
    '              selected mode. (E = Edit, N = New, D = Default) 
    Private Sub SetControl(ByVal Mode As cFormMode)
        ' The mode is stored before the focus and text changes below, so the Leave and TextChanged
        ' handlers they trigger already see the new mode.
        fCurrentMode = Mode
        Select Case Mode
            Case cFormMode.New
                dgvTmr.Enabled = False

                tsbtnTmr_New.Enabled = False
                tsbtnTmr_Edit.Enabled = False
                tsbtnTmr_Del.Enabled = False
                tsbtnTmr_Report.Enabled = False
                tsbtnTmr_Save.Enabled = True
                tsbtnTmr_Close.Enabled = False
                tsbtnTmr_Cancel.Enabled = True

                ' The tag can only be typed in New mode.
                txtTmr_Tag.Enabled = True
                txtTmr_ST1.Enabled = True
                txtTmr_ET1.Enabled = True
                txtTmr_ST2.Enabled = True
                txtTmr_ET2.Enabled = True

                txtTmr_Tag.Text = EnterTmrTag
                txtTmr_Tag.Focus()
                txtTmr_ST1.Text = EnterTmrMsg
                txtTmr_ET1.Text = EnterTmrMsg
                txtTmr_ST2.Text = EnterTmrMsg
                txtTmr_ET2.Text = EnterTmrMsg

                ' Cleared after the placeholders are written for the same reason. Placeholders
                ' themselves never set the flag, but values loaded earlier from the grid already
                ' did.
                Changes = False
            Case cFormMode.Edit
                dgvTmr.Enabled = False

                tsbtnTmr_New.Enabled = False
                tsbtnTmr_Edit.Enabled = False
                tsbtnTmr_Del.Enabled = False
                tsbtnTmr_Report.Enabled = False
                tsbtnTmr_Save.Enabled = True
                tsbtnTmr_Close.Enabled = False
                tsbtnTmr_Cancel.Enabled = True

                ' The tag is locked in Edit mode because it is the key used in the UPDATE WHERE
                ' clause.
                txtTmr_Tag.Enabled = False
                txtTmr_ST1.Enabled = True
                txtTmr_ET1.Enabled = True
                txtTmr_ST2.Enabled = True
                txtTmr_ET2.Enabled = True

                txtTmr_ST1.Focus()
                txtTmr_ST1.SelectAll()
            Case cFormMode.Default
                dgvTmr.Enabled = True

                tsbtnTmr_New.Enabled = True
                tsbtnTmr_Edit.Enabled = True
                tsbtnTmr_Del.Enabled = True
                tsbtnTmr_Report.Enabled = True
                tsbtnTmr_Save.Enabled = False
                tsbtnTmr_Close.Enabled = True
                tsbtnTmr_Cancel.Enabled = False

                txtTmr_Tag.Enabled = False
                txtTmr_ST1.Enabled = False
                txtTmr_ET1.Enabled = False
                txtTmr_ST2.Enabled = False
                txtTmr_ET2.Enabled = False
        End Select
    End Sub

    ' Name: LoadTimerInfo
    ' Inputs: None
    ' Returns: None
    ' Description: Function is used to load the selected information from datagrid
    '              to the details section 
    Private Sub LoadTimerInfo()
        ' Cell indexes follow the column order of the SELECT in PopulateTimer: 0 tag, 1 start 1, 2
        ' end 1, 3 start 2, 4 end 2. Changing that query means changing these indexes.
        txtTmr_Tag.Text = dgvTmr.CurrentRow.Cells(0).Value.ToString()
        txtTmr_ST1.Text = dgvTmr.CurrentRow.Cells(1).Value.ToString()
        txtTmr_ET1.Text = dgvTmr.CurrentRow.Cells(2).Value.ToString()
        txtTmr_ST2.Text = dgvTmr.CurrentRow.Cells(3).Value.ToString()
        txtTmr_ET2.Text = dgvTmr.CurrentRow.Cells(4).Value.ToString()
    End Sub

    ' Name: PopulateTimer
    ' Inputs: None
    ' Returns: None
    ' Description: Function is used to load all the timers available
    '              into the datagridview
    Private Sub PopulateTimer()
        Dim SQLstr As String = "SELECT TimerTag AS [Timer Tag], " & _
                                      "StartTime01 AS [Start Time 1], " & _
                                      "EndTime01 AS [End Time 1], " & _
                                      "StartTime02 AS [Start Time 2], " & _
                                      "EndTime02 AS [End Time 2] " & _
                               "FROM Timer " & _
                               "ORDER BY TimerTag"
        Dim iDS As New DataSet
        Dim iDT As DataTable
        Dim i, j As Integer

        ' On failure the grid keeps whatever it showed before.
        If Not SQL.ExecuteSQLTable(SQLstr, iDS) Then
            MsgBox("Unable to load timers.")
            LOG.WriteErrLog(ErrorLog, _
                            "frmTimer(old) - PopulateTimer : " & _
                            "Failed to retrieve info from Timer table <" & SQLstr & ">")
            Exit Sub
        Else
            iDT = iDS.Tables(0)
            ' With no timers, the grid and detail fields are not rebound.
            If iDT.Rows.Count > 0 Then
                For i = 0 To iDT.Rows.Count - 1
                    For j = 0 To iDT.Columns.Count - 1
                        ' Every cell is trimmed so padded values from the table display cleanly
                        ' and the tag comparison in Save matches typed text.
                        iDT.Rows(i)(j) = Trim(CStr(iDT.Rows(i)(j)))
                    Next j
                Next i

                dgvTmr.DataSource = iDS.Tables(0)
                ' A current cell is set so CurrentRow is not Nothing when LoadTimerInfo reads it:
                ' the first row's first cell (after rebinding it is the first displayed one; Mono's
                ' FirstDisplayedCell stays Nothing until the grid has been painted again).
                dgvTmr.CurrentCell = dgvTmr.Rows(0).Cells(0)
                LoadTimerInfo()
            End If
            iDT = Nothing
        End If
    End Sub

    ' Name: dgvTmr_CellClick
    ' Inputs: sender - (DataGridView)
    '         e - (DataGridViewCellEventArgs)
    ' Returns: None
    ' Description: If the datagridview cell value is clicked, then call the 
    '              load information subroutine
    Private Sub dgvTmr_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTmr.CellClick
        LoadTimerInfo()
    End Sub

    ' Name: txtTmr_Enter
    ' Inputs: sender - (Object)
    '         e - (EventArgs)
    ' Returns: None
    ' Description: Select the whole content of the time field that is entered
    Private Sub txtTmr_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTmr_ET1.Enter, _
                                                                                                 txtTmr_ST1.Enter, _
                                                                                                 txtTmr_ET2.Enter, _
                                                                                                 txtTmr_ST2.Enter

        ' The time boxes select their whole content on entry, so a new four-digit time replaces
        ' the old one.
        Dim WhichTextBox As String
        WhichTextBox = DirectCast(sender, TextBox).Name

        If WhichTextBox = txtTmr_ST1.Name Then
            txtTmr_ST1.SelectAll()
        ElseIf WhichTextBox = txtTmr_ET1.Name Then
            txtTmr_ET1.SelectAll()
        ElseIf WhichTextBox = txtTmr_ST2.Name Then
            txtTmr_ST2.SelectAll()
        ElseIf WhichTextBox = txtTmr_ET2.Name Then
            txtTmr_ET2.SelectAll()
        End If
    End Sub

    ' Name: txtTmr_SetTmr_Leave
    ' Inputs: sender - (Object)
    '         e - (EventArgs)
    ' Returns: None
    ' Description: Check that a time is entered and that it has 4 digits (HHmm)
    Private Sub txtTmr_SetTmr_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTmr_ST1.Leave, _
                                                                                                      txtTmr_ST2.Leave, _
                                                                                                      txtTmr_ET1.Leave, _
                                                                                                      txtTmr_ET2.Leave
        ' In Default mode the time boxes are disabled and filled by code, so no prompts are shown.
        If fCurrentMode = cFormMode.Default Then
            Exit Sub
        Else
            Select Case sender.Name
                Case txtTmr_ST1.Name
                    If txtTmr_ST1.Text = "" Or txtTmr_ST1.Text = EnterTmrMsg Then
                        MsgBox("Please enter a time for the start interval 1", vbExclamation, "MAIS - Timer")
                        txtTmr_ST1.Focus()
                        Exit Sub
                    End If
                    ' Only the length is checked here. Digits come from the KeyPress filter, and
                    ' MaxLength 4 caps the input, so for example 0930 passes and 930 is rejected.
                    If Not txtTmr_ST1.Text.Length = 4 Then
                        MsgBox("Please enter time in 24-hour format (i.e. 1300, etc.)", vbExclamation, "MAIS - Timer")
                        txtTmr_ST1.Focus()
                    End If
                Case txtTmr_ET1.Name
                    If txtTmr_ET1.Text = "" Or txtTmr_ET1.Text = EnterTmrMsg Then
                        MsgBox("Please enter a time for the end interval 1", vbExclamation, "MAIS - Timer")
                        txtTmr_ET1.Focus()
                        Exit Sub
                    End If
                    If Not txtTmr_ET1.Text.Length = 4 Then
                        MsgBox("Please enter time in 24-hour format (i.e. 1300, etc.)", vbExclamation, "MAIS - Timer")
                        txtTmr_ET1.Focus()
                    End If
                Case txtTmr_ST2.Name
                    If txtTmr_ST2.Text = "" Or txtTmr_ST2.Text = EnterTmrMsg Then
                        MsgBox("Please enter a time for the start interval 2", vbExclamation, "MAIS - Timer")
                        txtTmr_ST2.Focus()
                        Exit Sub
                    End If
                    If Not txtTmr_ST2.Text.Length = 4 Then
                        MsgBox("Please enter time in 24-hour format (i.e. 1300, etc.)", vbExclamation, "MAIS - Timer")
                        txtTmr_ST2.Focus()
                    End If
                Case txtTmr_ET2.Name
                    If txtTmr_ET2.Text = "" Or txtTmr_ET2.Text = EnterTmrMsg Then
                        MsgBox("Please enter a time for the end interval 2", vbExclamation, "MAIS - Timer")
                        txtTmr_ET2.Focus()
                        Exit Sub
                    End If
                    If Not txtTmr_ET2.Text.Length = 4 Then
                        MsgBox("Please enter time in 24-hour format (i.e. 1300, etc.)", vbExclamation, "MAIS - Timer")
                        txtTmr_ET2.Focus()
                    End If
                Case Else
            End Select
        End If
    End Sub

    ' Name: txtTmr_SetTimer_KeyPress
    ' Inputs: sender - (Object)
    '         e - (KeyPressEventArgs)
    ' Returns: None
    ' Description: Check for numeric input
    Private Sub txtTmr_SetTimer_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTmr_ST1.KeyPress, _
                                                                                                                                 txtTmr_ST2.KeyPress, _
                                                                                                                                 txtTmr_ET1.KeyPress, _
                                                                                                                                 txtTmr_ET2.KeyPress

        ' Digits pass, control keys such as Backspace fall through untouched, and every other
        ' printable key is swallowed.
        If IsNumeric(e.KeyChar) Then
            e.Handled = False
        ElseIf Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ' Name: IsTmrUsed
    ' Inputs: TmrTag - (String) - Holds the timer tag
    ' Returns: Boolean
    ' Description: Check if the timer tag has been selected for any reader
    '              True = Timer Tag is used
    '              False = Timer Tag is not used
    Private Function IsTmrUsed(ByVal TmrTag As String) As Boolean
        ' Any row in ReaderTimer with this tag means at least one reader uses the timer.
        Dim SQLstr As String = "SELECT TimerTag " & _
                               "FROM ReaderTimer " & _
                               "WHERE TimerTag = '" & Replace(TmrTag, "'", "''") & "'"
        Dim TmrTagAL As New ArrayList

        ' A failed lookup is treated as "in use", so delete is refused and edit shows the reminder
        ' whenever the ReaderTimer query cannot run.
        If Not SQL.ExecuteSQLQuery(SQLstr, TmrTagAL) Then
            MsgBox("Unable to load timer tag.")
            Return True
        Else
            If TmrTagAL.Count > 0 Then
                Return True
            Else
                Return False
            End If
        End If
    End Function

    ' Name: DeleteTimer
    ' Inputs: TmrTag - (String) - Holds the timer tag to be deleted 
    ' Returns: None
    ' Description: Subroutine is used to delete selected timer
    Private Sub DeleteTimer(ByVal TmrTag As String)
        Dim SQLstr As String = "DELETE FROM Timer " & _
                               "WHERE TimerTag = '" & Replace(TmrTag, "'", "''") & "'"

        ' On failure nothing is audited and the grid keeps its current rows.
        If Not SQL.ExecuteSQLCommand(SQLstr) Then
            MsgBox("Unable to delete timer.")
            LOG.WriteErrLog(ErrorLog, _
                            "frmTimer(old) - DeleteTimer : " & _
                            "Failed to delete info from Timer table <" & SQLstr & ">")
            Exit Sub
        Else
            ' The audit row is only written after the delete succeeded, and the grid is then
            ' reloaded.
            AuditTrail(AuditDef.DelTmr, TmrTag, "Timer Deleted")
            PopulateTimer()
        End If
    End Sub

    ' Name: SaveTimer
    ' Input: TmrTag - (String) - Holds the Timer tag
    ' Returns: None
    ' Description: Subroutine is used to save the timer
    Private Sub SaveTimer(ByVal TmrTag As String)
        Dim SQLstr As String
        Dim TmrST1 As String = txtTmr_ST1.Text
        Dim TmrET1 As String = txtTmr_ET1.Text
        Dim TmrST2 As String = txtTmr_ST2.Text
        Dim TmrET2 As String = txtTmr_ET2.Text

        Select Case fCurrentMode
            Case cFormMode.New
                ' If add new timer
                SQLstr = "INSERT INTO Timer Values ('" & Replace(TmrTag, "'", "''") & "', '" & _
                                                          Replace(TmrST1, "'", "''") & "', '" & _
                                                          Replace(TmrET1, "'", "''") & "', '" & _
                                                          Replace(TmrST2, "'", "''") & "', '" & _
                                                          Replace(TmrET2, "'", "''") & "', " & _
                                                 "'0000', '0000', '0000', '0000')"

                ' On failure the form stays in New mode with the entered values, so the user can
                ' retry or cancel.
                If Not SQL.ExecuteSQLCommand(SQLstr) Then
                    MsgBox("Unable to save new timer.")
                    Exit Sub
                Else
                    AuditTrail(AuditDef.AddTmr, TmrTag, "Timer Saved")
                End If
            Case cFormMode.Edit
                ' If edit timer
                SQLstr = "UPDATE Timer " & _
                         "SET StartTime01 = '" & Replace(TmrST1, "'", "''") & "', " & _
                             "EndTime01 = '" & Replace(TmrET1, "'", "''") & "', " & _
                             "StartTime02 = '" & Replace(TmrST2, "'", "''") & "', " & _
                             "EndTime02 = '" & Replace(TmrET2, "'", "''") & "' " & _
                         "WHERE TimerTag = '" & Replace(TmrTag, "'", "''") & "'"

                ' On failure the form stays in Edit mode with the entered values.
                If Not SQL.ExecuteSQLCommand(SQLstr) Then
                    MsgBox("Unable to update timer.")
                    LOG.WriteErrLog(ErrorLog, _
                                    "frmTimer(old) - SaveTimer : " & _
                                    "Failed to save info to Timer table <" & SQLstr & ">")
                    Exit Sub
                Else
                    AuditTrail(AuditDef.EditTmr, TmrTag, "Timer Updated")
                End If
        End Select
        ' The mode goes back to Default before the reload, so the grid is enabled again and the
        ' detail fields are refilled from the first row of the refreshed list.
        SetControl(cFormMode.Default)
        PopulateTimer()
    End Sub

    ' Name: txtTmr_SetTimer_TextChanged
    ' Input: sender - (Object) - Holds the object information
    '        e - (EventArgs) - Holds the event arguments
    ' Returns: None
    ' Description: Change the status if changes is detected
    Private Sub txtTmr_SetTimer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTmr_ST1.TextChanged, _
                                                                                             txtTmr_ST2.TextChanged, _
                                                                                             txtTmr_ET1.TextChanged, _
                                                                                             txtTmr_ET2.TextChanged, _
                                                                                             txtTmr_Tag.TextChanged
        Dim CurrentTB As TextBox = DirectCast(sender, TextBox)

        ' Empty text and the two placeholder strings are not counted as edits; any other text
        ' counts, including text set by code.
        If Not (CurrentTB.Text = "" Or CurrentTB.Text = EnterTmrTag Or CurrentTB.Text = EnterTmrMsg) Then
            Changes = True
        End If
    End Sub

    ' Name: frmTimer_Load
    ' Inputs: sender - (Object)
    '         e - (EventArgs)
    ' Returns: None
    ' Description: Form Load Event
    Private Sub frmTimer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Function for form load
        SQL.DBServer = DBPath

        SetControl(cFormMode.Default)
        PopulateTimer()
    End Sub

    ' Name: txtTmr_Tag_Leave
    ' Inputs: sender - (Object)
    '         e - (EventArgs)
    ' Returns: None
    ' Description: If leave the Tag fields with empty data, force user
    '              to enter the data
    Private Sub txtTmr_Tag_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTmr_Tag.Leave
        ' An empty tag or the placeholder keeps focus in the tag box in New and Edit modes;
        ' Default mode ignores it.
        If txtTmr_Tag.Text = EnterTmrTag Or txtTmr_Tag.Text = "" Then
            If fCurrentMode = cFormMode.New Then
                MsgBox("Please enter a tag name for the timer that is being created", vbExclamation, "MAIS - Timer")
            ElseIf fCurrentMode = cFormMode.Edit Then
                MsgBox("Please enter a tag name for the timer that is being editted", vbExclamation, "MAIS - Timer")
            Else
                Exit Sub
            End If
            ' Focus goes back, and the text is selected, so the placeholder is overwritten by
            ' typing.
            txtTmr_Tag.Focus()
            txtTmr_Tag.SelectAll()
        End If
    End Sub

    Private Sub txtTmr_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtTmr_ST1.MouseClick, _
                                                                                                                         txtTmr_ST2.MouseClick, _
                                                                                                                         txtTmr_ET1.MouseClick, _
                                                                                                                         txtTmr_ET2.MouseClick
        ' Enter selects the text, but the mouse click that gives focus moves the caret, so the
        ' selection is repeated here.
        Dim WhichTextBox As String
        WhichTextBox = DirectCast(sender, TextBox).Name

        If WhichTextBox = txtTmr_ST1.Name Then
            txtTmr_ST1.SelectAll()
        ElseIf WhichTextBox = txtTmr_ET1.Name Then
            txtTmr_ET1.SelectAll()
        ElseIf WhichTextBox = txtTmr_ST2.Name Then
            txtTmr_ST2.SelectAll()
        ElseIf WhichTextBox = txtTmr_ET2.Name Then
            txtTmr_ET2.SelectAll()
        End If
    End Sub

    ' Name: AuditTrail
    ' Inputs: WhichMode - (Integer) - Holds the mode to be saved into Audit Trail
    '                     0 = New Timer
    '                     1 = Edit Timer
    '                     2 = Delete Timer
    '         Data - (String) - Holds the information to be saved into Audit Trail
    '         Action - (String) - Holds the extra information on Audit Trail
    Private Sub AuditTrail(ByVal WhichMode As Integer, ByVal Data As String, ByVal Action As String)
        Dim SQLstr As String
        Dim MyCompName As String = My.Computer.Name
        Dim DateStr As String = Date.Now.ToString("yyyyMMdd")
        ' Time is stored as HHmm in 24-hour form, for example 9:05 PM becomes "2105".
        Dim TimeStr As String = Date.Now.ToString("HHmm")
        ' TailStr closes the description value, then appends computer name, form name and action.
        ' The column order must match the AuditTrail table.
        Dim TailStr As String = "', " & _
                                "'" & Replace(MyCompName, "'", "''") & "', " & _
                                "'frmTimer','" & Replace(Action, "'", "''") & "')"

        SQLstr = "INSERT INTO AuditTrail VALUES ('" & DateStr & "', " & _
                                                "'" & TimeStr & "', " & _
                                                "'" & Replace(User, "'", "''") & "', '"
        ' WhichMode picks the description text: 0 add, 1 edit, 2 delete. Callers pass the AuditDef
        ' values for these.
        Select Case WhichMode
            Case AuditDef.AddTmr
                SQLstr = SQLstr & "User adds Timer <" & Replace(Data, "'", "''") & ">" & TailStr
            Case AuditDef.EditTmr
                SQLstr = SQLstr & "User edits Timer <" & Replace(Data, "'", "''") & ">" & TailStr
            Case AuditDef.DelTmr
                SQLstr = SQLstr & "User deletes Timer <" & Replace(Data, "'", "''") & ">" & TailStr
        End Select

        If Not SQL.ExecuteSQLCommand(SQLstr) Then
            MsgBox("Unable to insert data into Audit Trail", vbExclamation, FrmTitle)
            LOG.WriteErrLog(ErrorLog, _
                            "frmTimer(old) - AuditTrail : Failed to insert info to AuditTrail table <" & SQLstr & ">")
        End If
    End Sub

    Private Sub tsbtnTmr_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnTmr_Cancel.Click
        ' The user is only asked when something was typed since New or Edit began; answering Yes
        ' discards it.
        If Changes = True Then
            If MsgBox("Changes has made, do you want continue?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        End If

        ' Reloading restores the stored values in the detail fields, replacing unsaved input.
        SetControl(cFormMode.Default)
        PopulateTimer()
    End Sub
End Class
