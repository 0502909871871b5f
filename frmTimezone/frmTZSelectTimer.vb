''' <summary>
''' Lets the user pick timer tags from the Timer table and hands them to the owning frmTZInfo
''' through its UpdateSelection method. The caller sets DBPath, WhichMode and WhichDay before
''' showing the form. Load lays out the form for the mode, and Shown then fills the grid. In mode 1,
''' one click on a tag cell sends that tag for WhichDay and closes the dialog. In the other mode the
''' user walks through days 1 to 8 (Monday to Sunday, then Holiday). Each click fills the current
''' day's text box and advances through the Next button, and OK sends all eight tags once every box
''' holds text.
''' </summary>
Public Class frmTZSelectTimer

    ''' <summary>
    ''' Copied into the database object's DBServer property each time PopulateData runs, so it must
    ''' be set before the form is shown.
    ''' </summary>
    Public DBPath As String                                                     'Path to the configuration database
    ''' <summary>
    ''' Only the value 1 is tested in the click handler, so any other value takes the multi-day path
    ''' there. ChangeFormView, however, lays out the form only for 1 and 2.
    ''' </summary>
    Public WhichMode As Integer                                                 '1 = Update (from Timer Information) ; 2 = Update (all days, one after another)
    ''' <summary>
    ''' Read only in mode 1: it picks the window title and is the day number passed to the owner. It
    ''' uses the same 1 to 8 numbering as CurrentSelectedDay.
    ''' </summary>
    Public WhichDay As Integer                                                  'Parent form called popup with this info (depends on daily button pressed [mon,tue, etc]) - currently opening for a particular day

    Private FrmTitle As String = "MAIS 2 Client"                                'Generic Form Title (to use as msgbox title)
    Private LOG As New clsLogs.clsLogs                                          'Log file
    Private FormTitleMsg As String = "Timer Selection : "                       'Form Title

    ''' <summary>
    ''' The cursor for the multi-day walk. It is set to 1 in mode 2, moved by Next and Prev, and
    ''' read by the click handler. In mode 1 it is never assigned and stays 0.
    ''' </summary>
    Private CurrentSelectedDay As Integer                                       'Day selection (starting from Monday = 1 to Sunday = 7, Holiday = 8)

#Region "FORM LOAD"
    'Purpose   :  Form Load Sub
    Private Sub frmTZSelectTimer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Runs at Load and depends on WhichMode and WhichDay, so the caller has to assign both
        ' before Show or ShowDialog.
        ChangeFormView(WhichMode)
    End Sub

    'Purpose   :  Form Display (Shown)
    Private Sub frmTZSelectTimer_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' The query runs at Shown rather than Load, so the form is already on screen when its
        ' message boxes appear.
        PopulateData()
    End Sub

    'Purpose   :  Main Sub to populate the data grid views according to table
    Private Sub PopulateData()

        ' The aliases become the DataTable column names, and the grid shows them as headers once
        ' the table is bound.
        Dim StrSQL As String = "SELECT TimerTag AS [Timer Tag Name], " & _
                        "StartTime01 AS [Interval 1 Start Time], " & _
                        "EndTime01 AS [Interval 1 End Time], " & _
                        "StartTime02 AS [Interval 2 Start Time], " & _
                        "EndTime02 AS [Interval 2 End Time] " & _
                        "FROM Timer"

        Dim ds As New DataSet
        Dim db As New clsDB.clsDatabase
        ' A new database object is made on every call and closed in Finally. That includes the
        ' early Exit Sub paths, because Finally still runs when a Try block is left that way.
        db.DBServer = DBPath

        Try
            ' On failure the user sees a message and the SQL text is logged. The grid is left
            ' unbound.
            If db.ExecuteSQLTable(StrSQL, ds) = False Then
                MsgBox("Unable to retrieve timer information from database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(errLev.vError, "frmTZSelectTimer - PopulateData : Failed to retrieve info from Timer table <" & StrSQL & ">")
                Exit Sub
            End If

            'Get colTmrTag replaced by Timer Tag column
            dgvTmrSel_Timers.Columns().Item(0).DataPropertyName = ds.Tables(0).Columns(0).ColumnName

            If ds.Tables(0).Rows.Count > 0 Then
                With ds.Tables(0)
                    For i As Integer = 0 To .Rows.Count - 1
                        For j As Integer = 0 To .Columns.Count - 1
                            ' Trim returns a string with leading and trailing spaces removed, so
                            ' the tag later passed to the owner carries no padding. Null cells are
                            ' skipped because Trim is not applied to DBNull values.
                            If Not IsDBNull(.Rows(i)(j)) Then .Rows(i)(j) = Trim(.Rows(i)(j))
                        Next
                    Next
                End With
                ' Binding happens only after trimming, so the grid shows the trimmed values.
                dgvTmrSel_Timers.DataSource = ds.Tables(0)
                ' Makes the first visible cell current, so the grid has a current cell before any
                ' click is handled.
                dgvTmrSel_Timers.CurrentCell = dgvTmrSel_Timers.FirstDisplayedCell

                ' Puts focus on the Monday box as the starting point of the multi-day walk.
                txtTmrSel_TmrMon.Focus()
            Else
                ' With no rows the grid stays empty, and no click can reach the selection code
                ' because no cell exists.
                MsgBox("There are no timers found in the database!", MsgBoxStyle.Exclamation, FrmTitle)
                Exit Sub
            End If
        Catch ex As Exception
            ' Exceptions are only logged, with no message to the user, and the form stays open in
            ' whatever state it reached.
            LOG.WriteErrLog(errLev.vError, "frmTZSelectTimer - PopulateData : " & ex.Message)
        Finally
            db.Close()
        End Try

    End Sub
#End Region

#Region "CHANGE FORM APPEARANCE"
    'Purpose   :  Main Sub to changing the form according to the Popup Mode
    Private Sub ChangeFormView(ByVal WhichView As Integer)
        Dim myTitle As String = ""

        ' Values other than 1 and 2 leave the title, panels and width as designed. Only the Monday
        ' highlight below is applied.
        Select Case WhichView
            'Update from Timer Information
            Case 1
                ' A WhichDay outside 1 to 8 leaves myTitle empty, so the window title becomes
                ' blank.
                Select Case WhichDay
                    Case 1
                        myTitle = FormTitleMsg & "Monday Timer"
                    Case 2
                        myTitle = FormTitleMsg & "Tuesday Timer"
                    Case 3
                        myTitle = FormTitleMsg & "Wednesday Timer"
                    Case 4
                        myTitle = FormTitleMsg & "Thursday Timer"
                    Case 5
                        myTitle = FormTitleMsg & "Friday Timer"
                    Case 6
                        myTitle = FormTitleMsg & "Saturday Timer"
                    Case 7
                        myTitle = FormTitleMsg & "Sunday Timer"
                    Case 8
                        myTitle = FormTitleMsg & "Holiday Timer"
                End Select

                Me.Text = myTitle

                ' Collapsing the second panels hides the per-day area, and the narrower width
                ' below fits what remains.
                spcTmrSel_Control.Panel2Collapsed = True
                spcTmrSel_Selection.Panel2Collapsed = True

                Me.Width = 580
            'Timer Mode (all seven days and holiday)
            Case 2
                Me.Text = FormTitleMsg & "Monday Timer"

                ' Mode 2 shows the per-day panels and widens the form to 752 to make room for
                ' them.
                spcTmrSel_Control.Panel2Collapsed = False
                spcTmrSel_Selection.Panel2Collapsed = False

                Me.Width = 752

                ' The walk starts on Monday, so there is nothing to go back to. OK waits until the
                ' text-change handler sees all eight boxes filled.
                tsbtnTmrSel_Prev.Enabled = False
                tsbtnTmrSel_OK.Enabled = False

                CurrentSelectedDay = 1
        End Select

        ' Always highlights day 1, whatever the mode or WhichDay, which matches CurrentSelectedDay
        ' = 1 in mode 2.
        ChangeFormView_PerDay(1)

    End Sub
#End Region

#Region "DATA GRID VIEW EVENTS"

    'Purpose   :  Select button click event
    Private Sub dgvTmrSel_Timers_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvTmrSel_Timers.MouseClick
        ' Acts only on a click that lands on a cell while the current cell is in column 0, the tag
        ' button column. Clicks outside any cell (headers, empty area) and clicks on the interval
        ' columns are ignored.
        If dgvTmrSel_Timers.HitTest(e.X, e.Y).Type <> DataGridViewHitTestType.Cell Then Exit Sub
        If dgvTmrSel_Timers.CurrentCell Is Nothing OrElse dgvTmrSel_Timers.CurrentCell.ColumnIndex > 0 Then Exit Sub

        'Mode 1 Selection
        If WhichMode = 1 Then
            ' The cell value is converted to String for the parameter. The tag is sent at once for
            ' WhichDay, and the dialog closes.
            Call UpdateAndClose(dgvTmrSel_Timers.CurrentCell.Value)
        Else
            ' Stores the tag in the box for the day under the cursor. LoadSelection then moves the
            ' cursor on by itself.
            Call LoadSelection(CurrentSelectedDay, dgvTmrSel_Timers.CurrentCell.Value)
        End If

    End Sub

    'Purpose   :  Update and Close function
    Private Sub UpdateAndClose(ByVal TimerTag As String)
        ' The dialog must be shown with a frmTZInfo as its owner. With no owner frmInfo is Nothing,
        ' and any other owner type fails the cast. There is no handler here, so either error
        ' reaches the grid click event.
        Dim frmInfo As frmTZInfo = Me.Owner
        Call frmInfo.UpdateSelection(WhichDay, TimerTag)
        ' Sets the result reported to a caller that used ShowDialog. The owner has already been
        ' updated at this point.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

#End Region

#Region "SELECT MULTIPLE SELECTION"
    'Purpose   :  Cancel Button - Click Event
    Private Sub tsbtnTmrSel_Cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnTmrSel_Cancel.Click
        ' No UpdateSelection call is made, so the owner keeps what it had, including in mode 2
        ' where some boxes may already be filled.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    'Purpose   :  Check to Insert OK
    Private Sub txtTmrSel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTmrSel_TmrFri.TextChanged, txtTmrSel_TmrHol.TextChanged, txtTmrSel_TmrMon.TextChanged, txtTmrSel_TmrSat.TextChanged, txtTmrSel_TmrSun.TextChanged, txtTmrSel_TmrThu.TextChanged, txtTmrSel_TmrTue.TextChanged, txtTmrSel_TmrWed.TextChanged
        ' Shared by all eight day boxes. The check exits while any box is empty, so OK is enabled
        ' only when the eighth box is filled. Nothing in this handler disables OK again.
        If (txtTmrSel_TmrMon.Text = "") Or (txtTmrSel_TmrTue.Text = "") Or (txtTmrSel_TmrWed.Text = "") Or (txtTmrSel_TmrThu.Text = "") Or (txtTmrSel_TmrFri.Text = "") Or (txtTmrSel_TmrSat.Text = "") Or (txtTmrSel_TmrSun.Text = "") Or (txtTmrSel_TmrHol.Text = "") Then Exit Sub

        tsbtnTmrSel_OK.Enabled = True
    End Sub

    'Purpose   :  Button press to access next day view
    Private Sub tsbtnTmrSel_Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnTmrSel_Next.Click
        Dim MyTitle As String
        ' The same title table as ChangeFormView, applied to the new cursor value.
        Try
            MyTitle = FormTitleMsg
            CurrentSelectedDay += 1
            ' Any step forward leaves at least Monday behind, so Prev is re-enabled.
            If CurrentSelectedDay > 1 Then tsbtnTmrSel_Prev.Enabled = True
            Select Case CurrentSelectedDay
                Case 1
                    MyTitle &= "Monday Timer"
                Case 2
                    MyTitle &= "Tuesday Timer"
                Case 3
                    MyTitle &= "Wednesday Timer"
                Case 4
                    MyTitle &= "Thursday Timer"
                Case 5
                    MyTitle &= "Friday Timer"
                Case 6
                    MyTitle &= "Saturday Timer"
                Case 7
                    MyTitle &= "Sunday Timer"
                Case 8
                    ' Example: at day 7, the increment gives 8 and the title becomes Holiday
                    ' Timer. Next is disabled here, so the cursor cannot pass 8 by this button.
                    MyTitle &= "Holiday Timer"
                    tsbtnTmrSel_Next.Enabled = False
            End Select
            ' Moves the highlight, pointer and focus to the new day before the title is updated.
            Call ChangeFormView_PerDay(CurrentSelectedDay)
            Me.Text = MyTitle
        Catch ex As Exception
            LOG.WriteErrLog(errLev.vError, "frmTZSelectTimer - tsbtnTmrSel_Next_Click : " & ex.Message)
        End Try
    End Sub

    'Purpose   :  Button press to access previous day view
    Private Sub tsbtnTmrSel_Prev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnTmrSel_Prev.Click
        Dim MyTitle As String
        Try
            MyTitle = FormTitleMsg
            CurrentSelectedDay -= 1
            ' Any step back from Holiday makes Next usable again, since at most 7 days are now
            ' behind the cursor.
            If CurrentSelectedDay < 8 Then tsbtnTmrSel_Next.Enabled = True
            Select Case CurrentSelectedDay
                Case 1
                    MyTitle &= "Monday Timer"
                    ' Example: from day 2, the decrement gives 1 and the title becomes Monday
                    ' Timer. Prev is disabled here, so the cursor cannot go below 1 by this
                    ' button.
                    tsbtnTmrSel_Prev.Enabled = False
                Case 2
                    MyTitle &= "Tuesday Timer"
                Case 3
                    MyTitle &= "Wednesday Timer"
                Case 4
                    MyTitle &= "Thursday Timer"
                Case 5
                    MyTitle &= "Friday Timer"
                Case 6
                    MyTitle &= "Saturday Timer"
                Case 7
                    MyTitle &= "Sunday Timer"
                Case 8
                    MyTitle &= "Holiday Timer"
            End Select
            Call ChangeFormView_PerDay(CurrentSelectedDay)
            Me.Text = MyTitle
        Catch ex As Exception
            LOG.WriteErrLog(errLev.vError, "frmTZSelectTimer - tsbtnTmrSel_Prev_Click : " & ex.Message)
        End Try
    End Sub

    'Purpose   :  Load data into txtboxes
    Private Sub LoadSelection(ByVal WhichDay As Integer, ByVal TimerTag As String)

        Try
            ' The WhichDay parameter hides the public field of the same name, so the switch uses
            ' the day passed by the click handler, which is CurrentSelectedDay.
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
            'Moves to the next day, so as to avoid multiple input for one mouse click.
            Application.DoEvents()

            ' Advances through the Next button's own handler, so the title, Prev state and
            ' highlight stay in step. On Holiday (day 8) the cursor stays put, and a new click
            ' replaces the Holiday tag.
            If CurrentSelectedDay <> 8 Then tsbtnTmrSel_Next.PerformClick()

        Catch ex As Exception
            LOG.WriteErrLog(errLev.vError, "frmTZSelectTimer - LoadSelection : " & ex.Message)
        End Try
    End Sub

    'Purpose   :  OK button click
    Private Sub tsbtnTmrSel_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnTmrSel_OK.Click
        Try
            ' Unlike UpdateAndClose, this cast sits inside Try, so a missing or wrong owner is
            ' logged and the dialog stays open.
            Dim frmInfo As frmTZInfo = Me.Owner
            ' Sends every day in order, 1 to 8, with the same numbering used for
            ' CurrentSelectedDay. Each value is the box text as it stands.
            For day As Integer = 1 To 8
                Select Case day
                    Case 1
                        frmInfo.UpdateSelection(day, txtTmrSel_TmrMon.Text)
                    Case 2
                        frmInfo.UpdateSelection(day, txtTmrSel_TmrTue.Text)
                    Case 3
                        frmInfo.UpdateSelection(day, txtTmrSel_TmrWed.Text)
                    Case 4
                        frmInfo.UpdateSelection(day, txtTmrSel_TmrThu.Text)
                    Case 5
                        frmInfo.UpdateSelection(day, txtTmrSel_TmrFri.Text)
                    Case 6
                        frmInfo.UpdateSelection(day, txtTmrSel_TmrSat.Text)
                    Case 7
                        frmInfo.UpdateSelection(day, txtTmrSel_TmrSun.Text)
                    Case 8
                        frmInfo.UpdateSelection(day, txtTmrSel_TmrHol.Text)
                End Select
            Next
            ' This is reached only after all eight calls to the owner have returned without an
            ' exception.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            LOG.WriteErrLog(errLev.vError, "frmTZSelectTimer - tsbtnTmrSel_OK_Click : " & ex.Message)
        End Try
    End Sub

    'Purpose   :  Change Form (per Day) so as to display visually to user the current day's active selection
    Private Sub ChangeFormView_PerDay(ByVal WhichDay As Integer)
        ' Each case enables exactly one day label, shows exactly one pointer and focuses that
        ' day's box, so one day always looks active. A value outside 1 to 8 changes nothing.
        Select Case WhichDay
            Case 1
                lblTmrSel_TitleMon.Enabled = True
                lblTmrSel_TitleTue.Enabled = False
                lblTmrSel_TitleWed.Enabled = False
                lblTmrSel_TitleThu.Enabled = False
                lblTmrSel_TitleFri.Enabled = False
                lblTmrSel_TitleSat.Enabled = False
                lblTmrSel_TitleSun.Enabled = False
                lblTmrSel_TitleHol.Enabled = False

                pbPointer_Mon.Visible = True
                pbPointer_Tue.Visible = False
                pbPointer_Wed.Visible = False
                pbPointer_Thu.Visible = False
                pbPointer_Fri.Visible = False
                pbPointer_Sat.Visible = False
                pbPointer_Sun.Visible = False
                pbPointer_Hol.Visible = False

                ' Focus follows the active day, so the highlighted day's box is the one holding
                ' focus.
                txtTmrSel_TmrMon.Focus()
            Case 2
                lblTmrSel_TitleMon.Enabled = False
                lblTmrSel_TitleTue.Enabled = True
                lblTmrSel_TitleWed.Enabled = False
                lblTmrSel_TitleThu.Enabled = False
                lblTmrSel_TitleFri.Enabled = False
                lblTmrSel_TitleSat.Enabled = False
                lblTmrSel_TitleSun.Enabled = False
                lblTmrSel_TitleHol.Enabled = False

                pbPointer_Mon.Visible = False
                pbPointer_Tue.Visible = True
                pbPointer_Wed.Visible = False
                pbPointer_Thu.Visible = False
                pbPointer_Fri.Visible = False
                pbPointer_Sat.Visible = False
                pbPointer_Sun.Visible = False
                pbPointer_Hol.Visible = False

                txtTmrSel_TmrTue.Focus()
            Case 3
                lblTmrSel_TitleMon.Enabled = False
                lblTmrSel_TitleTue.Enabled = False
                lblTmrSel_TitleWed.Enabled = True
                lblTmrSel_TitleThu.Enabled = False
                lblTmrSel_TitleFri.Enabled = False
                lblTmrSel_TitleSat.Enabled = False
                lblTmrSel_TitleSun.Enabled = False
                lblTmrSel_TitleHol.Enabled = False

                pbPointer_Mon.Visible = False
                pbPointer_Tue.Visible = False
                pbPointer_Wed.Visible = True
                pbPointer_Thu.Visible = False
                pbPointer_Fri.Visible = False
                pbPointer_Sat.Visible = False
                pbPointer_Sun.Visible = False
                pbPointer_Hol.Visible = False

                txtTmrSel_TmrWed.Focus()
            Case 4
                lblTmrSel_TitleMon.Enabled = False
                lblTmrSel_TitleTue.Enabled = False
                lblTmrSel_TitleWed.Enabled = False
                lblTmrSel_TitleThu.Enabled = True
                lblTmrSel_TitleFri.Enabled = False
                lblTmrSel_TitleSat.Enabled = False
                lblTmrSel_TitleSun.Enabled = False
                lblTmrSel_TitleHol.Enabled = False

                pbPointer_Mon.Visible = False
                pbPointer_Tue.Visible = False
                pbPointer_Wed.Visible = False
                pbPointer_Thu.Visible = True
                pbPointer_Fri.Visible = False
                pbPointer_Sat.Visible = False
                pbPointer_Sun.Visible = False
                pbPointer_Hol.Visible = False

                txtTmrSel_TmrThu.Focus()
            Case 5
                lblTmrSel_TitleMon.Enabled = False
                lblTmrSel_TitleTue.Enabled = False
                lblTmrSel_TitleWed.Enabled = False
                lblTmrSel_TitleThu.Enabled = False
                lblTmrSel_TitleFri.Enabled = True
                lblTmrSel_TitleSat.Enabled = False
                lblTmrSel_TitleSun.Enabled = False
                lblTmrSel_TitleHol.Enabled = False

                pbPointer_Mon.Visible = False
                pbPointer_Tue.Visible = False
                pbPointer_Wed.Visible = False
                pbPointer_Thu.Visible = False
                pbPointer_Fri.Visible = True
                pbPointer_Sat.Visible = False
                pbPointer_Sun.Visible = False
                pbPointer_Hol.Visible = False

                txtTmrSel_TmrFri.Focus()
            Case 6
                lblTmrSel_TitleMon.Enabled = False
                lblTmrSel_TitleTue.Enabled = False
                lblTmrSel_TitleWed.Enabled = False
                lblTmrSel_TitleThu.Enabled = False
                lblTmrSel_TitleFri.Enabled = False
                lblTmrSel_TitleSat.Enabled = True
                lblTmrSel_TitleSun.Enabled = False
                lblTmrSel_TitleHol.Enabled = False

                pbPointer_Mon.Visible = False
                pbPointer_Tue.Visible = False
                pbPointer_Wed.Visible = False
                pbPointer_Thu.Visible = False
                pbPointer_Fri.Visible = False
                pbPointer_Sat.Visible = True
                pbPointer_Sun.Visible = False
                pbPointer_Hol.Visible = False

                txtTmrSel_TmrSat.Focus()
            Case 7
                lblTmrSel_TitleMon.Enabled = False
                lblTmrSel_TitleTue.Enabled = False
                lblTmrSel_TitleWed.Enabled = False
                lblTmrSel_TitleThu.Enabled = False
                lblTmrSel_TitleFri.Enabled = False
                lblTmrSel_TitleSat.Enabled = False
                lblTmrSel_TitleSun.Enabled = True
                lblTmrSel_TitleHol.Enabled = False

                pbPointer_Mon.Visible = False
                pbPointer_Tue.Visible = False
                pbPointer_Wed.Visible = False
                pbPointer_Thu.Visible = False
                pbPointer_Fri.Visible = False
                pbPointer_Sat.Visible = False
                pbPointer_Sun.Visible = True
                pbPointer_Hol.Visible = False

                txtTmrSel_TmrSun.Focus()
            Case 8
                lblTmrSel_TitleMon.Enabled = False
                lblTmrSel_TitleTue.Enabled = False
                lblTmrSel_TitleWed.Enabled = False
                lblTmrSel_TitleThu.Enabled = False
                lblTmrSel_TitleFri.Enabled = False
                lblTmrSel_TitleSat.Enabled = False
                lblTmrSel_TitleSun.Enabled = False
                lblTmrSel_TitleHol.Enabled = True

                pbPointer_Mon.Visible = False
                pbPointer_Tue.Visible = False
                pbPointer_Wed.Visible = False
                pbPointer_Thu.Visible = False
                pbPointer_Fri.Visible = False
                pbPointer_Sat.Visible = False
                pbPointer_Sun.Visible = False
                pbPointer_Hol.Visible = True

                ' Holiday is the last step of the walk. Its box receives focus just as the weekday
                ' boxes do in the cases above.
                txtTmrSel_TmrHol.Focus()
        End Select
    End Sub
#End Region

End Class
