' Edits one timer record in a dialog: a tag name plus two intervals, each a start and end time
' typed as four-digit HHMM text. WhichMode 0 adds a timer: the Shown handler fills placeholders
' and unlocks the tag. Any other mode keeps the tag read-only and shows the values passed to
' SetInfo. Leave handlers check each time field as focus moves. The OK button runs SaveTimerInfo,
' which validates the tag, writes an INSERT or UPDATE, records an audit row and then hands the tag
' back to the owning frmTimer. DBPath must be set before the form loads, because both database
' objects read it.
Imports clsDB
Imports frmReport

Public Class frmTimerInfo
    Private mSql As New clsDatabase
    Private mLog As New clsLogs.clsLogs

    ''' <summary>
    ''' 0 means add a new timer and 1 means edit an existing one; the save, the tag checks and the
    ''' Shown handler all branch on it.
    ''' </summary>
    Public WhichMode        As Integer
    Public DBPath           As String

    ''' <summary>
    ''' The tag placeholder; CheckTimerInfo refuses to save while the tag still equals this text.
    ''' </summary>
    Const EnterTmrTag       As String = "<Enter Timer Tag Name>"
    ''' <summary>
    ''' Placeholder for the time fields; the Leave checks treat a field holding 0000 as not yet
    ''' entered, so a real midnight entry also skips the ordering checks.
    ''' </summary>
    Const EnterTmrMsg       As String = "0000"
    Private FrmTitle        As String = "MAIS 2 Client"

    ''' <summary>
    ''' AuditTrail logs through this instance while the other methods use mLog.
    ''' </summary>
    Public LOG As New clsLogs.clsLogs
    ''' <summary>
    ''' Written into each audit row as the acting user.
    ''' </summary>
    Public User As String

    ''' <summary>
    ''' Fills the fields for edit mode; in mode 0 the Shown handler runs later and overwrites these
    ''' values with placeholders.
    ''' </summary>
    Public Sub SetInfo(ByVal Tag As String, ByVal TmrS1 As String, ByVal TmrE1 As String, ByVal TmrS2 As String, ByVal TmrE2 As String)
        txtTmrDetail_Tag.Text = Tag
        txtTmrDetail_Int1St.Text = TmrS1
        txtTmrDetail_Int1Ed.Text = TmrE1
        txtTmrDetail_Int2St.Text = TmrS2
        txtTmrDetail_Int2Ed.Text = TmrE2
    End Sub

    Private Sub frmTimerInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Load runs after the caller has set DBPath, so the shared connection points at the right
        ' server before any query.
        mSql.DBServer = DBPath
    End Sub

    Private Sub frmTimerInfo_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If WhichMode = 0 Then
            txtTmrDetail_Tag.ReadOnly = False
            txtTmrDetail_Tag.Text = EnterTmrTag
            txtTmrDetail_Tag.SelectAll()
            txtTmrDetail_Tag.Focus()
            txtTmrDetail_Int1St.Text = EnterTmrMsg
            txtTmrDetail_Int1Ed.Text = EnterTmrMsg
            txtTmrDetail_Int2St.Text = EnterTmrMsg
            txtTmrDetail_Int2Ed.Text = EnterTmrMsg
        Else
            txtTmrDetail_Tag.ReadOnly = True
        End If
    End Sub

    ''' <summary>
    ''' Only mode 0 is checked: the tag must have been changed from the placeholder and must not
    ''' already exist. Edit mode returns True at once because its tag cannot be edited.
    ''' </summary>
    Private Function CheckTimerInfo() As Boolean
        CheckTimerInfo = True

        If WhichMode = 0 Then
            If txtTmrDetail_Tag.Text = EnterTmrTag Then
                MsgBox("Please enter a tag name for the timer", MsgBoxStyle.Exclamation, FrmTitle)
                txtTmrDetail_Tag.Focus()
                Return False
            End If

            If Not CheckTimerTag(txtTmrDetail_Tag.Text) Then
                MsgBox("This timer tag is currently in used. Please select another", MsgBoxStyle.Exclamation, FrmTitle)
                txtTmrDetail_Tag.SelectAll()
                txtTmrDetail_Tag.Focus()
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Returns True only when no Timer row has this tag. A failed query returns False, and an
    ''' exception is logged and falls through to the function's default of False, so the user is
    ''' told the tag is in use.
    ''' </summary>
    Private Function CheckTimerTag(ByVal TagName As String) As Boolean

        mSql.DBServer = DBPath

        Try

            Dim bReturn As Boolean = True
            ' Single quotes are doubled for the SQL literal, e.g. O'Brien becomes O''Brien.
            Dim sSql As String = "SELECT TimerTag FROM Timer WHERE TimerTag = '" & Replace(TagName, "'", "''") & "'"
            Dim ArLst As New ArrayList

            If Not mSql.ExecuteSQLQuery(sSql, ArLst) Then
                MsgBox("Unable to retrieve timer information from database", MsgBoxStyle.Exclamation, FrmTitle)
                mLog.WriteErrLog(ErrorLog, "frmTimerInfo - CheckTimerTag : Failed to retrieve info from Timer table <" & sSql & ">")
                Return False
            End If

            ' Any returned row means the tag is taken.
            If ArLst.Count > 0 Then bReturn = False
            Return bReturn

        Catch ex As Exception
            mLog.WriteErrLog(ErrorLog, "frmTimerInfo - CheckTimerTag : " & ex.Message)
        Finally
            mSql.Close()
        End Try

    End Function

    ''' <summary>
    ''' Uses its own clsDatabase instance, so this insert does not depend on the state of mSql.
    ''' SaveTimerInfo's Finally closes mSql afterwards. Columns are positional: date as yyyyMMdd,
    ''' time as HHmmss (14:05:09 becomes 140509), user, data, computer name, form and action.
    ''' </summary>
    Private Sub AuditTrail(ByVal Data As String, ByVal Form As String, ByVal Action As String)

        Dim sCompName As String = My.Computer.Name

        Dim sSQL As String = "INSERT INTO AuditTrail VALUES ('" & Date.Now.ToString("yyyyMMdd") & "', '" _
                            & Date.Now.ToString("HHmmss") & "', '" & Replace(User, "'", "''") & "', '" & Replace(Data, "'", "''") & "','" _
                            & Replace(sCompName, "'", "''") & "','" & Replace(Form, "'", "''") & "','" & Replace(Action, "'", "''") & "')"

        Dim sql As New clsDatabase
        sql.DBServer = DBPath

        Try
            'Insert statement
            If Not sql.ExecuteSQLCommand(sSQL) Then
                MsgBox("Unable to insert data into Audit Trail", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ErrorLog, "frmMain - AuditTrail : Failed to insert info to AuditTrail table <" & sSQL & ">")
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "frmMain - AuditTrail : " & ex.Message)
        Finally
            sql.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only after validation and the database command both succeed; the caller closes
    ''' the dialog on True.
    ''' </summary>
    Private Function SaveTimerInfo() As Boolean
        Try
            Dim sSql As String = ""

            If Not CheckTimerInfo() Then Return False

            Select Case WhichMode
                Case 0      'insert new timer infomation
                    ' Values are positional: tag, the four interval times, then four more columns
                    ' each seeded with 0000.
                    sSql = "INSERT INTO Timer Values ('" & _
                           Replace(txtTmrDetail_Tag.Text, "'", "''") & "', '" & Replace(txtTmrDetail_Int1St.Text, "'", "''") & _
                           "', '" & Replace(txtTmrDetail_Int1Ed.Text, "'", "''") & "', '" & _
                           Replace(txtTmrDetail_Int2St.Text, "'", "''") & "', '" & Replace(txtTmrDetail_Int2Ed.Text, "'", "''") & "', '0000', '0000', '0000', '0000')"
                Case 1      'update timer information
                    ' Updates only the four times, matched on the read-only tag.
                    sSql = "UPDATE Timer SET StartTime01 = '" & Replace(txtTmrDetail_Int1St.Text, "'", "''") & _
                           "', EndTime01 = '" & Replace(txtTmrDetail_Int1Ed.Text, "'", "''") & "', StartTime02 = '" & _
                           Replace(txtTmrDetail_Int2St.Text, "'", "''") & "', EndTime02 = '" & Replace(txtTmrDetail_Int2Ed.Text, "'", "''") & _
                           "' WHERE TimerTag = '" & Replace(txtTmrDetail_Tag.Text, "'", "''") & "'"
            End Select

            If Not mSql.ExecuteSQLCommand(sSql) Then
                If WhichMode = 0 Then
                    MsgBox("Unable to add new timer to the database", MsgBoxStyle.Exclamation, FrmTitle)
                    mLog.WriteErrLog(ErrorLog, "frmTimerInfo - CheckTimerTag : Failed to insert info to Timer table <" & sSql & ">")
                    Return False
                End If
                MsgBox("Unable to update timer to the database", MsgBoxStyle.Exclamation, FrmTitle)
                mLog.WriteErrLog(ErrorLog, "frmTimerInfo - CheckTimerTag : Failed to update info to Timer table <" & sSql & ">")
                Return False
            Else
                If WhichMode = 0 Then
                    ' The audit row is written only after the command reports success.
                    MsgBox("New timer <" & txtTmrDetail_Tag.Text & "> added successfully.", MsgBoxStyle.Information)
                    AuditTrail("Save Timer <" & txtTmrDetail_Tag.Text & ">", "Timer", "Save New Timer")
                ElseIf WhichMode = 1 Then
                    MsgBox("Timer <" & txtTmrDetail_Tag.Text & "> updated successfully. ", MsgBoxStyle.Information)
                    AuditTrail("Edit Timer <" & txtTmrDetail_Tag.Text & ">", "Timer", "Edit Timer")
                End If
            End If

            Return True

        Catch ex As Exception
            mLog.WriteErrLog(ErrorLog, "frmTimerInfo - SaveTimerInfo : " & ex.Message)
        Finally
            mSql.Close()
        End Try

    End Function

    Private Sub btnTmrDetail_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTmrDetail_OK.Click
        ' The dialog must be shown with a frmTimer as its Owner. TimerTagName receives the
        ' saved tag, or an empty string when the save fails.
        Dim frmOwner As frmTimer = Me.Owner

        If SaveTimerInfo() Then
            ' Set before closing so the owner can read the tag once the dialog returns.
            frmOwner.TimerTagName = txtTmrDetail_Tag.Text
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            ' The dialog stays open after a failed save so the user can correct the entry.
            frmOwner.TimerTagName = ""
        End If

    End Sub

    Private Sub btnTmrDetail_Cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTmrDetail_Cancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub txtTmrDetail_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTmrDetail_Int2St.Enter, txtTmrDetail_Int1St.Enter, _
        txtTmrDetail_Int1Ed.Enter, txtTmrDetail_Int2Ed.Enter

        ' Selecting the whole value lets a new four-digit time replace the old one in a single
        ' pass.
        sender.SelectAll()
    End Sub

    Private Sub txtTmrDetail_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtTmrDetail_Int2St.MouseClick, txtTmrDetail_Int1St.MouseClick, _
        txtTmrDetail_Int1Ed.MouseClick, txtTmrDetail_Int2Ed.MouseClick

        sender.SelectAll()
    End Sub

    Private Sub txtTmrDetail_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTmrDetail_Int2St.Leave, txtTmrDetail_Int1St.Leave, _
        txtTmrDetail_Int1Ed.Leave, txtTmrDetail_Int2Ed.Leave

        ' Lets the user press Cancel without being trapped by validation of a half-typed field.
        If btnTmrDetail_Cancel.Focused = True Then Exit Sub

        ' The KeyPress filter allows only digits, so a length of exactly four guarantees two hour
        ' digits and two minute digits for CheckValidTime.
        If sender.Text = "" Or sender.Text = EnterTmrTag Or sender.Text.Length <> 4 Then
            MsgBox("Please enter a valid time", MsgBoxStyle.Exclamation, FrmTitle)
            sender.Focus()
            Exit Sub
        End If

        Dim sErr As String = ""
        ' On a bad time, only the field that lost focus is reset to 0000 and refocused.
        If Not CheckValidTime(sender.Text) Then
            If sender.Name = txtTmrDetail_Int1St.Name Then
                sErr = "Interval 1 start time is invalid"
                txtTmrDetail_Int1St.Text = EnterTmrMsg
                txtTmrDetail_Int1St.Focus()
            ElseIf sender.Name = txtTmrDetail_Int1Ed.Name Then
                sErr = "Interval 1 end time is invalid"
                txtTmrDetail_Int1Ed.Text = EnterTmrMsg
                txtTmrDetail_Int1Ed.Focus()
            ElseIf sender.Name = txtTmrDetail_Int2St.Name Then
                sErr = "Interval 2 start time is invalid"
                txtTmrDetail_Int2St.Text = EnterTmrMsg
                txtTmrDetail_Int2St.Focus()
            ElseIf sender.Name = txtTmrDetail_Int2Ed.Name Then
                sErr = "Interval 2 end time is invalid"
                txtTmrDetail_Int2Ed.Text = EnterTmrMsg
                txtTmrDetail_Int2Ed.Focus()
            End If
            MsgBox(sErr, MsgBoxStyle.Exclamation, FrmTitle)
            Exit Sub
        End If

        'Check 1st interval end time
        If sender.Name = txtTmrDetail_Int1St.Name Or _
            sender.Name = txtTmrDetail_Int1Ed.Name Then

            ' CInt turns HHMM into a number whose order matches clock order, e.g. 0830 becomes 830
            ' and 0900 becomes 900. An end of 0900 with a start of 0900 is rejected because equal
            ' times are not allowed.
            If txtTmrDetail_Int1Ed.Text <> EnterTmrMsg And txtTmrDetail_Int1St.Text <> EnterTmrMsg _
            And CInt(txtTmrDetail_Int1Ed.Text) <= CInt(txtTmrDetail_Int1St.Text) Then
                MsgBox("The interval 1 end time cannot be lower than or equal to the interval 1 start time", MsgBoxStyle.Exclamation, FrmTitle)
                sender.Focus()
                sender.Text = EnterTmrMsg
                Exit Sub
            End If
        End If

        'Check 2nd interval start time
        If sender.Name = txtTmrDetail_Int1St.Name Or _
            sender.Name = txtTmrDetail_Int1Ed.Name Or _
            sender.Name = txtTmrDetail_Int2St.Name Then

            ' Interval 2 may start exactly at interval 1's end (1200 after an end of 1200 passes)
            ' but not before it. Whichever field triggered the check, only the interval 2 start is
            ' cleared.
            If txtTmrDetail_Int1St.Text <> EnterTmrMsg And txtTmrDetail_Int1Ed.Text <> EnterTmrMsg _
            And txtTmrDetail_Int2St.Text <> EnterTmrMsg _
            And (CInt(txtTmrDetail_Int2St.Text) < CInt(txtTmrDetail_Int1Ed.Text) _
            Or CInt(txtTmrDetail_Int2St.Text) < CInt(txtTmrDetail_Int1St.Text)) Then
                MsgBox("The interval 2 start time cannot be lower than either interval 1 start or end time", MsgBoxStyle.Exclamation, FrmTitle)
                txtTmrDetail_Int2St.Focus()
                txtTmrDetail_Int2St.Text = EnterTmrMsg
                Exit Sub
            End If
        End If

        'Check 2nd interval end time
        If sender.Name = txtTmrDetail_Int2St.Name Or _
            sender.Name = txtTmrDetail_Int2Ed.Name Then

            ' Equal start and end pass here, unlike interval 1; a field holding 0000 skips the
            ' check.
            If txtTmrDetail_Int2St.Text <> EnterTmrMsg And CInt(txtTmrDetail_Int2Ed.Text) <> EnterTmrMsg _
            And CInt(txtTmrDetail_Int2Ed.Text) < CInt(txtTmrDetail_Int2St.Text) Then
                MsgBox("The interval 2 end time cannot be lower than the interval 2 start time", MsgBoxStyle.Exclamation, FrmTitle)
                txtTmrDetail_Int2Ed.Focus()
                txtTmrDetail_Int2Ed.Text = EnterTmrMsg
            End If
        End If

    End Sub


    ''' <summary>
    ''' Splits HHMM by position, e.g. 0960 gives hour 09 and minute 60, which fails the minute
    ''' range. Callers must first ensure four digits, since CInt throws on non-numeric text.
    ''' </summary>
    Private Function CheckValidTime(ByVal sTime As String) As Boolean

        Dim sHr As String = Mid(sTime, 1, 2)    'Get hour
        Dim sMin As String = Mid(sTime, 3, 2)   'Get minute

        'Check hour, should be between 0 to 23.  If not, return false
        If CInt(sHr) < 0 Or CInt(sHr) > 23 Then
            Return False
        End If

        'Check minute, should be between 0 to 59.  If not, return false
        If CInt(sMin) < 0 Or CInt(sMin) > 59 Then
            Return False
        End If

        Return True

    End Function

    Private Sub txtTmrDetail_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTmrDetail_Int1St.KeyPress, txtTmrDetail_Int1Ed.KeyPress, _
                    txtTmrDetail_Int2St.KeyPress, txtTmrDetail_Int2Ed.KeyPress

        'Only allow numeric or control keys to be entered in the textbox
        If IsNumeric(e.KeyChar) Then
            e.Handled = False
        ElseIf Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTmrDetail_Tag.KeyPress

        'Do not allow illegal characters
        If e.KeyChar = "|" Or e.KeyChar = "'" Or e.KeyChar = "*" Then
            e.Handled = True
        End If
    End Sub

End Class
