''' <summary>
''' Lets the user pick timer tags from the Timer table for a zone, in one of two modes chosen by
''' WhichMode before the form is shown. Load lays out the form for the mode, and Shown then fills
''' the grid. In mode 1 a click on a tag cell hands that tag for WhichDay straight to the owning
''' frmTZInfo_VS and closes. In mode 2, CurrentSelectedDay steps from Monday (1) to Holiday (8):
''' each click writes the tag into that day's textbox and advances, and OK pushes all eight tags to
''' the owner. The caller must set DBPath, WhichMode and WhichDay, and must show the form with a
''' frmTZInfo_VS as Owner.
''' </summary>
Public Class frmTZSelectTimer_VS

#Region "Public Vars"
    ''' <summary>
    ''' Given to clsDatabase.DBServer before the Timer query runs.
    ''' </summary>
    Public DBPath As String
    ''' <summary>
    ''' 1 means pick one day's timer and 2 means walk through all eight days; any other value keeps
    ''' the designer layout, and grid clicks then go to LoadSelection.
    ''' </summary>
    Public WhichMode As Integer
    ''' <summary>
    ''' Day numbering is 1 to 7 for Monday to Sunday and 8 for Holiday; it sets the title in mode 1
    ''' and is the day passed to the owner's UpdateSelection.
    ''' </summary>
    Public WhichDay As Integer
#End Region

#Region "Private Vars"
    Private LOG As New clsLogs.clsLogs
    Private FormTitleMsg As String = "Timer Selection : "
    ''' <summary>
    ''' The mode 2 cursor over days 1 to 8; ChangeFormView sets it to 1, Next and Prev move it, and
    ''' it picks the textbox that a grid click fills.
    ''' </summary>
    Private CurrentSelectedDay As Integer
    Private FrmTitle As String = "MAIS 2 Client"
#End Region

    ' Program execution

    Private Sub frmTZSelectTimer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Set initial control view
        ChangeFormView(WhichMode)

    End Sub

    Private Sub frmTZSelectTimer_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        PopulateData()

    End Sub


    ' Process Form Routines

    Private Sub PopulateData()

        ' The aliases become the grid headers, and the first column, the tag name, is the one
        ' bound to the clickable grid column 0.
        Dim SQL As String = "SELECT TimerTag AS [Timer Tag Name], " & _
                                   "StartTime01 AS [Interval 1 Start Time], " & _
                                   "EndTime01 AS [Interval 1 End Time], " & _
                                   "StartTime02 AS [Interval 2 Start Time], " & _
                                   "EndTime02 AS [Interval 2 End Time] " & _
                            "FROM Timer"
        Dim ds As New DataSet
        Dim db As New clsDB.clsDatabase

        db.DBServer = DBPath
        Try
            ' On failure the SQL is logged and the grid stays unbound; Finally still closes the
            ' connection.
            If db.ExecuteSQLTable(SQL, ds) = False Then
                MsgBox("Unable to retrieve timer information from database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmTZSelectTimer - PopulateData : Failed to retrieve info from Timer table <" & SQL & ">")
                Exit Sub
            End If

            ' Primary Tag column holds button 
            dgvTmrSel_Timers.Columns(0).DataPropertyName = ds.Tables(0).Columns(0).ColumnName

            ' An empty table only shows a message, so the grid has no rows and no clicks can
            ' select anything.
            If ds.Tables(0).Rows.Count > 0 Then
                ' Load Timer information 
                With ds.Tables(0)
                    Dim row, col As Integer
                    ' Trims every non-null cell in place, so a stored " T01 " is shown and later
                    ' passed to the owner as "T01"; DBNull cells are left as they are.
                    For row = 0 To .Rows.Count - 1
                        For col = 0 To .Columns.Count - 1
                            If Not IsDBNull(.Rows(row)(col)) Then .Rows(row)(col) = Trim(.Rows(row)(col))
                        Next
                    Next
                End With

                ' Bound after trimming so the grid shows the trimmed values. Setting CurrentCell
                ' gives the click handler a non-null current cell from the start.
                dgvTmrSel_Timers.DataSource = ds.Tables(0)
                dgvTmrSel_Timers.CurrentCell = dgvTmrSel_Timers.FirstDisplayedCell
            Else
                MsgBox("There are no timers found in the database!", MsgBoxStyle.Exclamation, FrmTitle)
                Exit Sub
            End If

        Catch ex As Exception
            ' Unexpected errors are only logged; the user sees no message and the grid may be left
            ' partly set up.
            LOG.WriteErrLog(0, "frmTZSelectTimer - PopulateData : " & ex.Message)
        Finally
            db.Close()
        End Try

    End Sub

    Private Sub ChangeFormView(ByVal WhichView As Integer)

        Dim TitleMsg As String = ""

        Select Case WhichView
            Case 1 ' Set a single day timer from Zone Info form
                ' A WhichDay outside 1 to 8 matches no case, so the caption becomes an empty
                ' string.
                Select Case WhichDay
                    Case 1
                        TitleMsg = FormTitleMsg & "Monday Timer"
                    Case 2
                        TitleMsg = FormTitleMsg & "Tuesday Timer"
                    Case 3
                        TitleMsg = FormTitleMsg & "Wednesday Timer"
                    Case 4
                        TitleMsg = FormTitleMsg & "Thursday Timer"
                    Case 5
                        TitleMsg = FormTitleMsg & "Friday Timer"
                    Case 6
                        TitleMsg = FormTitleMsg & "Saturday Timer"
                    Case 7
                        TitleMsg = FormTitleMsg & "Sunday Timer"
                    Case 8
                        TitleMsg = FormTitleMsg & "Holiday Timer"
                End Select
                Me.Text = TitleMsg

                ' Hide daily timer setting area
                spcTmrSel_Control.Panel2Collapsed = True
                spcTmrSel_Selection.Panel2Collapsed = True
                Me.Width = 580

            ' Mode 2 starts on Monday with Prev disabled; OK stays disabled until the TextChanged
            ' handler sees all eight day textboxes filled.
            Case 2 ' Set all daily timers
                Me.Text = FormTitleMsg & "Monday Timer"

                ' Show daily timer setting area
                spcTmrSel_Control.Panel2Collapsed = False
                spcTmrSel_Selection.Panel2Collapsed = False
                Me.Width = 752
                ' Reset control 
                tsbtnTmrSel_Prev.Enabled = False
                tsbtnTmrSel_OK.Enabled = False
                CurrentSelectedDay = 1

        End Select

    End Sub


    ' Process events

    Private Sub dgvTmrSel_Timers_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvTmrSel_Timers.MouseClick

        ' If button column is selected (index = 0) ...
        If dgvTmrSel_Timers.CurrentCell IsNot Nothing AndAlso dgvTmrSel_Timers.CurrentCell.ColumnIndex <= 0 AndAlso
            dgvTmrSel_Timers.HitTest(e.X, e.Y).Type = Windows.Forms.DataGridViewHitTestType.Cell Then

            ' Reached only when the click hits a cell and the current cell is in column 0; clicks
            ' on headers or empty grid area fail the hit test.
            If WhichMode = 1 Then ' Individual day timer selection
                UpdateAndClose(dgvTmrSel_Timers.CurrentCell.Value())
            Else ' Assign daily timer
                LoadSelection(CurrentSelectedDay, dgvTmrSel_Timers.CurrentCell.Value())
            End If
        End If

    End Sub

    Private Sub UpdateAndClose(ByVal TimerTag As String)

        ' The owner is converted to frmTZInfo_VS here, so a missing owner or an owner of another
        ' type raises an error, and nothing in this method catches it.
        Dim frmInfo As frmTZInfo_VS = Me.Owner
        frmInfo.UpdateSelection(WhichDay, TimerTag)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub tsbtnTmrSel_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnTmrSel_Cancel.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub txtTmrSel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTmrSel_TmrSun.TextChanged, txtTmrSel_TmrThu.TextChanged, txtTmrSel_TmrTue.TextChanged,
                   txtTmrSel_TmrSat.TextChanged, txtTmrSel_TmrHol.TextChanged, txtTmrSel_TmrMon.TextChanged, txtTmrSel_TmrFri.TextChanged, txtTmrSel_TmrWed.TextChanged

        ' The check passes only when none of the eight boxes is empty. Enabling is one-way:
        ' clearing a box later does not disable OK here.
        If Not (txtTmrSel_TmrMon.Text = "" Or txtTmrSel_TmrTue.Text = "" Or txtTmrSel_TmrWed.Text = "" Or
            txtTmrSel_TmrThu.Text = "" Or txtTmrSel_TmrFri.Text = "" Or txtTmrSel_TmrSat.Text = "" Or
            txtTmrSel_TmrSun.Text = "" Or txtTmrSel_TmrHol.Text = "") Then

            tsbtnTmrSel_OK.Enabled = True
        End If

    End Sub

    Private Sub tsbtnTmrSel_Next_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnTmrSel_Next.Click

        Dim TitleMsg As String

        Try
            TitleMsg = FormTitleMsg
            ' Example: from Sunday (7), Next gives 8, the caption becomes "Timer Selection :
            ' Holiday Timer", Next is disabled and Prev is enabled.
            CurrentSelectedDay += 1
            If CurrentSelectedDay > 1 Then tsbtnTmrSel_Prev.Enabled = True
            Select Case CurrentSelectedDay
                Case 1
                    TitleMsg = TitleMsg & "Monday Timer"
                Case 2
                    TitleMsg = TitleMsg & "Tuesday Timer"
                Case 3
                    TitleMsg = TitleMsg & "Wednesday Timer"
                Case 4
                    TitleMsg = TitleMsg & "Thursday Timer"
                Case 5
                    TitleMsg = TitleMsg & "Friday Timer"
                Case 6
                    TitleMsg = TitleMsg & "Saturday Timer"
                Case 7
                    TitleMsg = TitleMsg & "Sunday Timer"
                Case 8
                    TitleMsg = TitleMsg & "Holiday Timer"
                    tsbtnTmrSel_Next.Enabled = False
            End Select
            Me.Text = TitleMsg

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmTZSelectTimer - tsbtnTmrSel_Next_Click : " & ex.Message)
        End Try

    End Sub

    Private Sub tsbtnTmrSel_Prev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnTmrSel_Prev.Click

        Dim TitleMsg As String

        Try
            TitleMsg = FormTitleMsg
            CurrentSelectedDay -= 1
            ' Any day below 8 enables Next again; reaching Monday (1) disables Prev, so the cursor
            ' cannot drop below 1 through the buttons.
            If CurrentSelectedDay < 8 Then tsbtnTmrSel_Next.Enabled = True
            Select Case CurrentSelectedDay
                Case 1
                    TitleMsg = TitleMsg & "Monday Timer"
                    tsbtnTmrSel_Prev.Enabled = False
                Case 2
                    TitleMsg = TitleMsg & "Tuesday Timer"
                Case 3
                    TitleMsg = TitleMsg & "Wednesday Timer"
                Case 4
                    TitleMsg = TitleMsg & "Thursday Timer"
                Case 5
                    TitleMsg = TitleMsg & "Friday Timer"
                Case 6
                    TitleMsg = TitleMsg & "Saturday Timer"
                Case 7
                    TitleMsg = TitleMsg & "Sunday Timer"
                Case 8
                    TitleMsg = TitleMsg & "Holiday Timer"
            End Select
            Me.Text = TitleMsg

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmTZSelectTimer - tsbtnTmrSel_Prev_Click : " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The WhichDay parameter hides the field of the same name; callers pass CurrentSelectedDay,
    ''' not the mode 1 day.
    ''' </summary>
    Private Sub LoadSelection(ByVal WhichDay As Integer, ByVal TimerTag As String)

        Try
            Select Case WhichDay
                Case 1
                    txtTmrSel_TmrMon.Text = TimerTag
                Case 2
                    txtTmrSel_TmrTue.Text = TimerTag
                Case 3
                    txtTmrSel_TmrWed.Text = TimerTag
                Case 4
                    txtTmrSel_TmrThu.Text = TimerTag
                Case 5
                    txtTmrSel_TmrFri.Text = TimerTag
                Case 6
                    txtTmrSel_TmrSat.Text = TimerTag
                Case 7
                    txtTmrSel_TmrSun.Text = TimerTag
                Case 8
                    txtTmrSel_TmrHol.Text = TimerTag
            End Select

            ' Handles pending window messages so the filled textbox and any new OK state are drawn
            ' before the day moves on.
            Application.DoEvents()

            ' Only GO to next day if NOT on last day 
            ' Due to Previous button auto enable feature
            If CurrentSelectedDay <> 8 Then
                ' Running the Next handler moves the cursor and the caption as a real click would.
                ' On Holiday the cursor stays put, so further clicks only replace the holiday tag.
                tsbtnTmrSel_Next.PerformClick()
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmTZSelectTimer - LoadSelection : " & ex.Message)
        End Try

    End Sub

    Private Sub tsbtnTmrSel_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnTmrSel_OK.Click

        Dim frmInfo As frmTZInfo_VS
        Dim CurrentDay As Integer

        Try
            ' Accept the daily timer selection
            frmInfo = Me.Owner

            ' Days go out in the same 1 to 8 numbering that mode 1 uses, each read from its own
            ' textbox; OK is reached only after all eight are non-empty.
            For CurrentDay = 1 To 8
                Select Case CurrentDay
                    Case 1
                        frmInfo.UpdateSelection(CurrentDay, txtTmrSel_TmrMon.Text)
                    Case 2
                        frmInfo.UpdateSelection(CurrentDay, txtTmrSel_TmrTue.Text)
                    Case 3
                        frmInfo.UpdateSelection(CurrentDay, txtTmrSel_TmrWed.Text)
                    Case 4
                        frmInfo.UpdateSelection(CurrentDay, txtTmrSel_TmrThu.Text)
                    Case 5
                        frmInfo.UpdateSelection(CurrentDay, txtTmrSel_TmrFri.Text)
                    Case 6
                        frmInfo.UpdateSelection(CurrentDay, txtTmrSel_TmrSat.Text)
                    Case 7
                        frmInfo.UpdateSelection(CurrentDay, txtTmrSel_TmrSun.Text)
                    Case 8
                        frmInfo.UpdateSelection(CurrentDay, txtTmrSel_TmrHol.Text)
                End Select
            Next

            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()

        Catch ex As Exception
            ' If an UpdateSelection call throws, the days already sent stay applied on the owner,
            ' and this form stays open without a dialog result.
            LOG.WriteErrLog(0, "frmTZSelectTimer - tsbtnTmrSel_OK_Click : " & ex.Message)
        End Try

    End Sub

End Class
