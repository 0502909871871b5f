' Fills and links the range filters of a report-sort form and turns them into SQL text for
' temporary-card and card-location reports; it also loads the lists for the system-user filters.
' Loader methods read one column through the shared SQL helper into a matched start/end combobox
' pair and select the first item. Paired change handlers keep each start at or before its end.
' Checkbox handlers enable each pair only while its filter is ticked. The two Create...Query
' methods read the same checkboxes and controls and write the finished statement into the shared
' QueryString field; nothing here runs that statement.
Imports VELNOMEX.Logs.LOG

Partial Public Class frmRptSort
    Inherits Form

#Region "Temporary Card Query"
    ''' <summary>
    ''' Keeps the staff-number range ordered by list position: whichever box the user moves, the
    ''' other is dragged along if it would end up on the wrong side. The lists are loaded in sorted
    ''' order, so index order stands for value order. Example: start moved to index 5 while end sits
    ''' at 2, so end is set to 5.
    ''' </summary>
    Private Sub TempCardStaffNoSelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboRptSort_TmpCardStaffNoStart.SelectedIndexChanged, cboRptSort_TmpCardStaffNoEnd.SelectedIndexChanged
        Dim ActiveCombo As ComboBox = CType(sender, ComboBox)
        ' The sender is identified by control Name, so both boxes must keep distinct names for the
        ' right branch to run.
        If (ActiveCombo.Name = cboRptSort_TmpCardStaffNoStart.Name) Then
            'User changed start combobox
            If (ActiveCombo.SelectedIndex > cboRptSort_TmpCardStaffNoEnd.SelectedIndex) Then
                ' This assignment raises this handler again for the end box, but then 5 < 5 is
                ' false, so the extra call changes nothing.
                cboRptSort_TmpCardStaffNoEnd.SelectedIndex = ActiveCombo.SelectedIndex
            End If
        ElseIf (ActiveCombo.Name = cboRptSort_TmpCardStaffNoEnd.Name) Then
            'User changed end combobox
            If (ActiveCombo.SelectedIndex < cboRptSort_TmpCardStaffNoStart.SelectedIndex) Then
                cboRptSort_TmpCardStaffNoStart.SelectedIndex = ActiveCombo.SelectedIndex
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same index rule for the card-number pair: start never sits past end, and moving either box
    ''' pulls the other along instead of refusing the change.
    ''' </summary>
    Private Sub TempCardCardNoSelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboRptSort_TmpCardNoStart.SelectedIndexChanged, cboRptSort_TmpCardNoEnd.SelectedIndexChanged
        Dim ActiveCombo As ComboBox = CType(sender, ComboBox)
        If (ActiveCombo.Name = cboRptSort_TmpCardNoStart.Name) Then
            'User changed start combobox
            If (ActiveCombo.SelectedIndex > cboRptSort_TmpCardNoEnd.SelectedIndex) Then
                cboRptSort_TmpCardNoEnd.SelectedIndex = ActiveCombo.SelectedIndex
            End If
        ElseIf (ActiveCombo.Name = cboRptSort_TmpCardNoEnd.Name) Then
            'User changed end combobox
            If (ActiveCombo.SelectedIndex < cboRptSort_TmpCardNoStart.SelectedIndex) Then
                cboRptSort_TmpCardNoStart.SelectedIndex = ActiveCombo.SelectedIndex
            End If
        End If
    End Sub
    ''' <summary>
    ''' Keeps the start-date range ordered by pushing the other picker. The comparison uses the full
    ''' Value, time of day included, so two pickers on the same day can still cause a push if their
    ''' times differ.
    ''' </summary>
    Private Sub TempCardStDateSelectedIndexChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles dtpRptSort_TmpCardSDateStart.ValueChanged, dtpRptSort_TmpCardSDateEnd.ValueChanged
        Dim ActiveDateCtrl As DateTimePicker = CType(Sender, DateTimePicker)
        If (ActiveDateCtrl.Name = dtpRptSort_TmpCardSDateStart.Name) Then
            'User change start start date value
            If (ActiveDateCtrl.Value > dtpRptSort_TmpCardSDateEnd.Value) Then
                ' Setting Value raises ValueChanged on the end picker, which re-enters this
                ' method; the two values are then equal, so neither branch acts.
                dtpRptSort_TmpCardSDateEnd.Value = ActiveDateCtrl.Value
            End If
        ElseIf (ActiveDateCtrl.Name = dtpRptSort_TmpCardSDateEnd.Name) Then
            ' User changed end start date value
            If (ActiveDateCtrl.Value < dtpRptSort_TmpCardSDateStart.Value) Then
                dtpRptSort_TmpCardSDateStart.Value = ActiveDateCtrl.Value
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same ordering rule for the expiry-date pickers, which feed the ExpDate clause rather than
    ''' the SDate one.
    ''' </summary>
    Private Sub TempCardExDateSelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dtpRptSort_TmpCardEDateStart.ValueChanged, dtpRptSort_TmpCardEDateEnd.ValueChanged
        Dim ActiveDateCtrl As DateTimePicker = CType(sender, DateTimePicker)
        If (ActiveDateCtrl.Name = dtpRptSort_TmpCardEDateStart.Name) Then
            'User change start start date value
            If (ActiveDateCtrl.Value > dtpRptSort_TmpCardEDateEnd.Value) Then
                dtpRptSort_TmpCardEDateEnd.Value = ActiveDateCtrl.Value
            End If
        ElseIf (ActiveDateCtrl.Name = dtpRptSort_TmpCardEDateEnd.Name) Then
            ' User changed end start date value
            If (ActiveDateCtrl.Value < dtpRptSort_TmpCardEDateStart.Value) Then
                dtpRptSort_TmpCardEDateStart.Value = ActiveDateCtrl.Value
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the temporary-card report statement into QueryString from whichever of the four
    ''' filters are ticked. Filters are appended in a fixed order (staff, card, start date, expiry)
    ''' so each clause can check which earlier ones exist.
    ''' </summary>
    Private Sub CreateTempCardQuery()

        QueryString = "SELECT TempCard.SDate AS sDate, Personnel.StaffNo, Cards.CardNo, TempCard.ExpDate FROM TempCard INNER JOIN Cards ON TempCard.CardNo = Cards.CardNo INNER JOIN Personnel ON TempCard.StaffNo = Personnel.StaffNo"

        ' WHERE is added once, only when at least one filter is on, so an all-unticked form yields
        ' the plain join followed by ORDER BY.
        If chkRptSort_TmpCardStaffNo.Checked Or chkRptSort_TmpCardNo.Checked Or chkRptSort_TmpCardStartDate.Checked Or chkRptSort_TmpCardExpDate.Checked Then
            QueryString += " WHERE"
        End If

        If chkRptSort_TmpCardStaffNo.Checked Then
            ' Quotes in the combo text are doubled so the value stays inside its SQL string
            ' literal, e.g. A'B becomes A''B. Both bounds are inclusive and compared as quoted
            ' text.
            QueryString = QueryString + " (Personnel.StaffNo >= '" + Replace(cboRptSort_TmpCardStaffNoStart.Text, "'", "''") + "' AND Personnel.StaffNo <= '" + Replace(cboRptSort_TmpCardStaffNoEnd.Text, "'", "''") + "')"
        End If

        If chkRptSort_TmpCardNo.Checked Then
            Dim Add As String = ""
            ' The first clause never gets AND; later ones get it only if an earlier box is ticked.
            ' Example: only card number and expiry ticked gives WHERE (Cards.CardNo ...) AND
            ' (TempCard.ExpDate ...).
            If chkRptSort_TmpCardStaffNo.Checked Then
                Add = " AND "
            End If
            QueryString = QueryString + Add + " (Cards.CardNo >= '" + Replace(cboRptSort_TmpCardNoStart.Text, "'", "''") + "' AND Cards.CardNo <= '" + Replace(cboRptSort_TmpCardNoEnd.Text, "'", "''") + "')"
        End If

        If chkRptSort_TmpCardStartDate.Checked Then
            Dim Add As String = ""
            If chkRptSort_TmpCardStaffNo.Checked Or chkRptSort_TmpCardNo.Checked Then
                Add = " AND "
            End If
            ' Dates go in as yyyyMMdd text, so the column is compared against an eight-digit
            ' string; text order matches date order only because the format is fixed-width with
            ' the year first.
            QueryString = QueryString + Add + " (TempCard.SDate >= '" + dtpRptSort_TmpCardSDateStart.Value.ToString("yyyyMMdd") + "' AND TempCard.SDate <= '" + dtpRptSort_TmpCardSDateEnd.Value.ToString("yyyyMMdd") + "')"
        End If

        If chkRptSort_TmpCardExpDate.Checked Then
            Dim Add As String = ""
            If chkRptSort_TmpCardStaffNo.Checked Or chkRptSort_TmpCardNo.Checked Or chkRptSort_TmpCardStartDate.Checked Then
                Add = " AND "
            End If
            QueryString = QueryString + Add + " (TempCard.ExpDate >= '" + dtpRptSort_TmpCardEDateStart.Value.ToString("yyyyMMdd") + "' AND TempCard.ExpDate <= '" + dtpRptSort_TmpCardEDateEnd.Value.ToString("yyyyMMdd") + "')"
        End If

        ' Rows are always sorted by staff number, whatever filters apply.
        QueryString = QueryString + " ORDER BY Personnel.StaffNo"

    End Sub

#End Region

#Region "Card Location Query"

    ''' <summary>
    ''' Reloads both card-location dropdown pairs; each loader sets the server and closes the helper
    ''' itself, so neither call depends on the other.
    ''' </summary>
    Private Sub GetCardLocValues()
        GetCardLocCardNo()
        GetCardLocArea()
    End Sub

    ''' <summary>
    ''' Fills both card-number boxes with every card number from the Cards table, in sorted order.
    ''' </summary>
    Private Sub GetCardLocCardNo()

        ' The helper's server is set on every call, before the query runs.
        SQL.DBServer = DBPath

        Try
            Dim sql As String = "SELECT CardNo FROM Cards ORDER BY CardNo" 'creates a string to the database
            Dim mArr As New ArrayList

            ' Both boxes are cleared first so a reload replaces the list instead of appending to
            ' it.
            cboRptSort_CardLocCardNoStart.Items.Clear()
            cboRptSort_CardLocCardNoEnd.Items.Clear()

            ' On a failed query the user is warned and the error logged; Exit Sub still passes
            ' through Finally, so the helper is closed either way. The boxes stay empty after the
            ' Clear above.
            If Me.SQL.ExecuteSQLQuery(sql, mArr) = False Then
                MsgBox("Unable to retrieve card no. data from the database", MsgBoxStyle.Exclamation, "MAIS - Report Sort")
                WriteErrLog(0, "frmRptSort - GetCardLocCardNo : Failed to retrieve info from Cards table <" + sql + ">")
                Exit Sub
            End If

            ' With no rows both boxes stay empty and unselected, and nothing below runs.
            If mArr.Count > 0 Then
                Dim Value_Items(mArr.Count - 1) As String

                For lst As Integer = 0 To mArr.Count - 1
                    ' Each row arrives as one string with fields separated by "|"; only the first
                    ' field, trimmed, is kept, since the query selects a single column.
                    Dim sFields() As String = Split(mArr(lst), "|") 'Split Arraylist value in SQL to spilt items in an array
                    Value_Items(lst) = Trim(sFields(0)) 'Datatype of array should match that in the database, add to combobox dropdwn
                Next

                ' The same array backs both boxes, so start and end hold identical lists and their
                ' indexes line up, which the index-sync handlers rely on.
                cboRptSort_CardLocCardNoStart.Items.AddRange(Value_Items)
                cboRptSort_CardLocCardNoEnd.Items.AddRange(Value_Items)
                ' Selecting index 0 on the start box raises the sync handler; the end box is still
                ' at -1 after the clear, so the handler moves it to 0 as well, and the next line
                ' changes nothing.
                cboRptSort_CardLocCardNoStart.SelectedIndex = 0 'Returns first index, otherwise will be blank
                cboRptSort_CardLocCardNoEnd.SelectedIndex = 0   'First index added
            End If

        Catch ex As Exception
            ' Unexpected errors are only logged, with no message to the user, so a throw leaves
            ' the boxes in whatever state they had reached.
            WriteErrLog(0, "frmRptSort - GetCardLocCardNo : " + ex.Message)
        Finally
            SQL.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Same load pattern as the card-number loader, reading area tags from the Area table into the
    ''' area range boxes.
    ''' </summary>
    Private Sub GetCardLocArea()

        SQL.DBServer = DBPath

        Try
            Dim sql As String = "SELECT AreaTag FROM Area ORDER BY AreaTag"
            Dim mArr As New ArrayList

            cboRptSort_CardLocAreaStart.Items.Clear()
            cboRptSort_CardLocAreaEnd.Items.Clear()

            ' Failure handling matches the other loaders: a message box, a log entry, then Finally
            ' closes the helper.
            If Me.SQL.ExecuteSQLQuery(sql, mArr) = False Then
                MsgBox("Unable to retrieve area data from the database", MsgBoxStyle.Exclamation, "MAIS - Report Sort")
                WriteErrLog(0, "frmRptSort - GetCardLocArea : Failed to retrieve info from Area table <" + sql + ">")
                Exit Sub
            End If

            If mArr.Count > 0 Then
                Dim Value_Items(mArr.Count - 1) As String

                For lst As Integer = 0 To mArr.Count - 1
                    Dim sFields() As String = Split(mArr(lst), "|")
                    Value_Items(lst) = Trim(sFields(0))
                Next

                cboRptSort_CardLocAreaStart.Items.AddRange(Value_Items)
                cboRptSort_CardLocAreaEnd.Items.AddRange(Value_Items)
                cboRptSort_CardLocAreaStart.SelectedIndex = 0
                cboRptSort_CardLocAreaEnd.SelectedIndex = 0
            End If

        Catch ex As Exception
            WriteErrLog(0, "frmRptSort - GetCardLocArea : " + ex.Message)
        Finally
            SQL.Close()
        End Try

    End Sub
    ''' <summary>
    ''' These checkbox handlers only toggle whether a range pair can be edited; the query builder
    ''' reads the checkbox itself, not Enabled, so an unticked pair is left out of the statement.
    ''' </summary>
    Private Sub chkRptSort_CardLocCardNo_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkRptSort_CardLocCardNo.CheckedChanged
        cboRptSort_CardLocCardNoStart.Enabled = chkRptSort_CardLocCardNo.Checked
        cboRptSort_CardLocCardNoEnd.Enabled = chkRptSort_CardLocCardNo.Checked
    End Sub
    Private Sub chkRptSort_CardLocDate_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkRptSort_CardLocDate.CheckedChanged
        dtpRptSort_CardLocDateStart.Enabled = chkRptSort_CardLocDate.Checked
        dtpRptSort_CardLocDateEnd.Enabled = chkRptSort_CardLocDate.Checked
    End Sub
    Private Sub chkRptSort_CardLocTime_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkRptSort_CardLocTime.CheckedChanged
        dtpRptSort_CardLocTimeStart.Enabled = chkRptSort_CardLocTime.Checked
        dtpRptSort_CardLocTimeEnd.Enabled = chkRptSort_CardLocTime.Checked
    End Sub
    Private Sub chkRptSort_CardLocArea_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkRptSort_CardLocArea.CheckedChanged
        cboRptSort_CardLocAreaStart.Enabled = chkRptSort_CardLocArea.Checked
        cboRptSort_CardLocAreaEnd.Enabled = chkRptSort_CardLocArea.Checked
    End Sub

    ''' <summary>
    ''' Index sync for the card-location card-number pair, with the same push-the-other-box rule as
    ''' the temporary-card handlers.
    ''' </summary>
    Private Sub CardLocCardNoSelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboRptSort_CardLocCardNoStart.SelectedIndexChanged, cboRptSort_CardLocCardNoEnd.SelectedIndexChanged
        Dim ActiveCombo As ComboBox = CType(sender, ComboBox)
        If (ActiveCombo.Name = cboRptSort_CardLocCardNoStart.Name) Then
            'User changed start combobox
            If (ActiveCombo.SelectedIndex > cboRptSort_CardLocCardNoEnd.SelectedIndex) Then
                cboRptSort_CardLocCardNoEnd.SelectedIndex = ActiveCombo.SelectedIndex
            End If
        ElseIf (ActiveCombo.Name = cboRptSort_CardLocCardNoEnd.Name) Then
            'User changed end combobox
            If (ActiveCombo.SelectedIndex < cboRptSort_CardLocCardNoStart.SelectedIndex) Then
                cboRptSort_CardLocCardNoStart.SelectedIndex = ActiveCombo.SelectedIndex
            End If
        End If
    End Sub
    ''' <summary>
    ''' Keeps the location date range ordered; the time of day inside Value also counts in the
    ''' comparison.
    ''' </summary>
    Private Sub CardLocDateValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dtpRptSort_CardLocDateStart.ValueChanged, dtpRptSort_CardLocDateEnd.ValueChanged
        Dim ActiveDateCtrl As DateTimePicker = CType(sender, DateTimePicker)
        If (ActiveDateCtrl.Name = dtpRptSort_CardLocDateStart.Name) Then
            'User change start start date value
            If (ActiveDateCtrl.Value > dtpRptSort_CardLocDateEnd.Value) Then
                dtpRptSort_CardLocDateEnd.Value = ActiveDateCtrl.Value
            End If
        ElseIf (ActiveDateCtrl.Name = dtpRptSort_CardLocDateEnd.Name) Then
            ' User changed end start date value
            If (ActiveDateCtrl.Value < dtpRptSort_CardLocDateStart.Value) Then
                dtpRptSort_CardLocDateStart.Value = ActiveDateCtrl.Value
            End If
        End If
    End Sub
    ''' <summary>
    ''' Orders the time pickers by comparing their full Value, date part included, while the query
    ''' built below uses only the HHmmss part of each.
    ''' </summary>
    Private Sub CardLocTimeValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dtpRptSort_CardLocTimeStart.ValueChanged, dtpRptSort_CardLocTimeEnd.ValueChanged
        Dim ActiveDateCtrl As DateTimePicker = CType(sender, DateTimePicker)
        If (ActiveDateCtrl.Name = dtpRptSort_CardLocTimeStart.Name) Then
            'User change start start date value
            If (ActiveDateCtrl.Value > dtpRptSort_CardLocTimeEnd.Value) Then
                dtpRptSort_CardLocTimeEnd.Value = ActiveDateCtrl.Value
            End If
        ElseIf (ActiveDateCtrl.Name = dtpRptSort_CardLocTimeEnd.Name) Then
            ' User changed end start date value
            If (ActiveDateCtrl.Value < dtpRptSort_CardLocTimeStart.Value) Then
                dtpRptSort_CardLocTimeStart.Value = ActiveDateCtrl.Value
            End If
        End If
    End Sub
    ''' <summary>
    ''' Index sync for the area pair; like the others, it depends on both boxes holding the same
    ''' list in the same order.
    ''' </summary>
    Private Sub CardLocAreaSelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboRptSort_CardLocAreaStart.SelectedIndexChanged, cboRptSort_CardLocAreaEnd.SelectedIndexChanged
        Dim ActiveCombo As ComboBox = CType(sender, ComboBox)
        If (ActiveCombo.Name = cboRptSort_CardLocAreaStart.Name) Then
            'User changed start combobox
            If (ActiveCombo.SelectedIndex > cboRptSort_CardLocAreaEnd.SelectedIndex) Then
                cboRptSort_CardLocAreaEnd.SelectedIndex = ActiveCombo.SelectedIndex
            End If
        ElseIf (ActiveCombo.Name = cboRptSort_CardLocAreaEnd.Name) Then
            'User changed end combobox
            If (ActiveCombo.SelectedIndex < cboRptSort_CardLocAreaStart.SelectedIndex) Then
                cboRptSort_CardLocAreaStart.SelectedIndex = ActiveCombo.SelectedIndex
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the card-location statement into QueryString from up to four ticked filters, joined
    ''' in the fixed order card number, date, time, area, with the same WHERE and AND rules as the
    ''' temporary-card builder.
    ''' </summary>
    Private Sub CreateCardLocQuery()

        QueryString = "SELECT Cards.CardNo, CardLocation.SDate as clDate, CardLocation.STime AS [Time], CardLocation.AreaTag FROM CardLocation INNER JOIN Cards ON CardLocation.CardNo = Cards.CardNo"

        If chkRptSort_CardLocCardNo.Checked Or chkRptSort_CardLocDate.Checked Or chkRptSort_CardLocTime.Checked Or chkRptSort_CardLocArea.Checked Then
            QueryString += " WHERE"
        End If

        If chkRptSort_CardLocCardNo.Checked Then
            QueryString = QueryString + " (Cards.CardNo >= '" + Replace(cboRptSort_CardLocCardNoStart.Text, "'", "''") + "' AND Cards.CardNo <= '" + Replace(cboRptSort_CardLocCardNoEnd.Text, "'", "''") + "')"
        End If

        If chkRptSort_CardLocDate.Checked Then
            Dim Add As String = ""
            If chkRptSort_CardLocCardNo.Checked Then
                Add = " AND "
            End If
            ' Location dates use the same fixed-width yyyyMMdd text as the temporary-card dates,
            ' so text comparison follows date order.
            QueryString = QueryString + Add + " (CardLocation.SDate >= '" + dtpRptSort_CardLocDateStart.Value.ToString("yyyyMMdd") + "' AND CardLocation.SDate <= '" + dtpRptSort_CardLocDateEnd.Value.ToString("yyyyMMdd") + "')"
        End If

        If chkRptSort_CardLocTime.Checked Then
            Dim Add As String = ""
            If chkRptSort_CardLocCardNo.Checked Or chkRptSort_CardLocDate.Checked Then
                Add = " AND "
            End If
            ' Times go in as 24-hour HHmmss text, e.g. 9:05:30 PM becomes 210530, so the text
            ' range follows clock order within a day; the pickers' date part is dropped here.
            QueryString = QueryString + Add + " (CardLocation.STime >= '" + dtpRptSort_CardLocTimeStart.Value.ToString("HHmmss") + "' AND CardLocation.STime <= '" + dtpRptSort_CardLocTimeEnd.Value.ToString("HHmmss") + "')"
        End If

        If chkRptSort_CardLocArea.Checked Then
            Dim Add As String = ""
            If chkRptSort_CardLocCardNo.Checked Or chkRptSort_CardLocDate.Checked Or chkRptSort_CardLocTime.Checked Then
                Add = " AND "
            End If
            ' Area tags are compared as quoted text with inclusive bounds, like the card numbers,
            ' after the same quote doubling.
            QueryString = QueryString + Add + " (CardLocation.AreaTag >= '" + Replace(cboRptSort_CardLocAreaStart.Text, "'", "''") + "' AND CardLocation.AreaTag <= '" + Replace(cboRptSort_CardLocAreaEnd.Text, "'", "''") + "')"
        End If

        ' Rows are always sorted by card number.
        QueryString = QueryString + " ORDER BY Cards.CardNo"

    End Sub

#End Region

#Region "System Usr Query"

    ''' <summary>
    ''' Reloads the three system-user dropdown pairs, each through its own loader that clears, fills
    ''' and selects the first item.
    ''' </summary>
    Private Sub GetSysUsrValues()
        GetSysUsrUserName()
        GetSysUsrName()
        GetSysUsrGroup()
    End Sub
    ''' <summary>
    ''' Loads every username from SystemUser, sorted, into the username start and end boxes.
    ''' </summary>
    Private Sub GetSysUsrUserName()
        SQL.DBServer = DBPath

        Try
            Dim sql As String = "SELECT Username FROM SystemUser ORDER BY Username"
            Dim mArr As New ArrayList

            cboRptSort_SysUsrUNameStart.Items.Clear()
            cboRptSort_SysUsrUNameEnd.Items.Clear()

            If Me.SQL.ExecuteSQLQuery(sql, mArr) = False Then
                MsgBox("Unable to retrieve usrname data from the database", MsgBoxStyle.Exclamation, "MAIS - Report Sort")
                WriteErrLog(0, "frmRptSort - GetSysUsrUserName : Failed to retrieve info from SystemUser table <" + sql + ">")
                Exit Sub
            End If

            If mArr.Count > 0 Then
                Dim Value_Items(mArr.Count - 1) As String

                For lst As Integer = 0 To mArr.Count - 1
                    Dim sFields() As String = Split(mArr(lst), "|")
                    Value_Items(lst) = Trim(sFields(0))
                Next

                cboRptSort_SysUsrUNameStart.Items.AddRange(Value_Items)
                cboRptSort_SysUsrUNameEnd.Items.AddRange(Value_Items)
                cboRptSort_SysUsrUNameStart.SelectedIndex = 0
                cboRptSort_SysUsrUNameEnd.SelectedIndex = 0
            End If

        Catch ex As Exception
            WriteErrLog(0, "frmRptSort - GetSysUsrUserName : " + ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Loads user display names from SystemUser into the name pair, using the same split, trim and
    ''' select-first steps.
    ''' </summary>
    Private Sub GetSysUsrName()
        SQL.DBServer = DBPath

        Try
            ' Names are not made distinct, so two users who share a name give two identical
            ' entries in each box.
            Dim sql As String = "SELECT Name FROM SystemUser ORDER BY Name"
            Dim mArr As New ArrayList

            cboRptSort_SysUsrNameStart.Items.Clear()
            cboRptSort_SysUsrNameEnd.Items.Clear()

            If Me.SQL.ExecuteSQLQuery(sql, mArr) = False Then
                MsgBox("Unable to retrieve name data from the database", MsgBoxStyle.Exclamation, "MAIS - Report Sort")
                WriteErrLog(0, "frmRptSort - GetSysUsrName : Failed to retrieve info from SystemUser table <" + sql + ">")
                Exit Sub
            End If

            If mArr.Count > 0 Then
                Dim Value_Items(mArr.Count - 1) As String

                For lst As Integer = 0 To mArr.Count - 1
                    Dim sFields() As String = Split(mArr(lst), "|")
                    Value_Items(lst) = Trim(sFields(0))
                Next

                cboRptSort_SysUsrNameStart.Items.AddRange(Value_Items)
                cboRptSort_SysUsrNameEnd.Items.AddRange(Value_Items)
                cboRptSort_SysUsrNameStart.SelectedIndex = 0
                cboRptSort_SysUsrNameEnd.SelectedIndex = 0
            End If

        Catch ex As Exception
            WriteErrLog(0, "frmRptSort - GetSysUsrName : " + ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Loads group tags from SystemGroup into the group pair.
    ''' </summary>
    Private Sub GetSysUsrGroup()
        SQL.DBServer = DBPath

        Try
            ' DISTINCT is used here, so each group tag appears once even if SystemGroup holds it
            ' in several rows.
            Dim sql As String = "SELECT DISTINCT SysGroupTag FROM SystemGroup ORDER BY SysGroupTag"
            Dim mArr As New ArrayList

            cboRptSort_SysUsrGrpStart.Items.Clear()
            cboRptSort_SysUsrGrpEnd.Items.Clear()

            If Me.SQL.ExecuteSQLQuery(sql, mArr) = False Then
                MsgBox("Unable to retrieve system group data from the database", MsgBoxStyle.Exclamation, "MAIS - Report Sort")
                WriteErrLog(0, "frmRptSort - GetSysUsrGroup : Failed to retrieve info from SystemGroup table <" + sql + ">")
                Exit Sub
            End If

            If mArr.Count > 0 Then
                Dim Value_Items(mArr.Count - 1) As String

                For lst As Integer = 0 To mArr.Count - 1
                    Dim sFields() As String = Split(mArr(lst), "|")
                    Value_Items(lst) = Trim(sFields(0))
                Next

                cboRptSort_SysUsrGrpStart.Items.AddRange(Value_Items)
                cboRptSort_SysUsrGrpEnd.Items.AddRange(Value_Items)
                cboRptSort_SysUsrGrpStart.SelectedIndex = 0
                cboRptSort_SysUsrGrpEnd.SelectedIndex = 0
            End If

        Catch ex As Exception
            WriteErrLog(0, "frmRptSort - GetSysUsrGroup : " + ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Like the card-location checkboxes, these only gate editing of their pair.
    ''' </summary>
    Private Sub chkRptSort_SysUsrUName_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkRptSort_SysUsrUName.CheckedChanged
        cboRptSort_SysUsrUNameStart.Enabled = chkRptSort_SysUsrUName.Checked
        cboRptSort_SysUsrUNameEnd.Enabled = chkRptSort_SysUsrUName.Checked
    End Sub
    Private Sub chkRptSort_SysUsrName_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkRptSort_SysUsrName.CheckedChanged
        cboRptSort_SysUsrNameStart.Enabled = chkRptSort_SysUsrName.Checked
        cboRptSort_SysUsrNameEnd.Enabled = chkRptSort_SysUsrName.Checked
    End Sub
    Private Sub chkRptSort_SysUsrGrp_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkRptSort_SysUsrGrp.CheckedChanged
        cboRptSort_SysUsrGrpStart.Enabled = chkRptSort_SysUsrGrp.Checked
        cboRptSort_SysUsrGrpEnd.Enabled = chkRptSort_SysUsrGrp.Checked
    End Sub

    ''' <summary>
    ''' Keeps the username start at or before the end by list index, moving the other box along
    ''' rather than blocking the change.
    ''' </summary>
    Private Sub UserNameSelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboRptSort_SysUsrUNameStart.SelectedIndexChanged, cboRptSort_SysUsrUNameEnd.SelectedIndexChanged
        Dim ActiveCombo As ComboBox = CType(sender, ComboBox)
        If (ActiveCombo.Name = cboRptSort_SysUsrUNameStart.Name) Then
            'User changed start combobox
            If (ActiveCombo.SelectedIndex > cboRptSort_SysUsrUNameEnd.SelectedIndex) Then
                cboRptSort_SysUsrUNameEnd.SelectedIndex = ActiveCombo.SelectedIndex
            End If
        ElseIf (ActiveCombo.Name = cboRptSort_SysUsrUNameEnd.Name) Then
            'User changed end combobox
            If (ActiveCombo.SelectedIndex < cboRptSort_SysUsrUNameStart.SelectedIndex) Then
                cboRptSort_SysUsrUNameStart.SelectedIndex = ActiveCombo.SelectedIndex
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same rule for the name pair; with duplicate names, two equal values can sit at different
    ''' indexes, and the rule compares only the indexes.
    ''' </summary>
    Private Sub NameSelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboRptSort_SysUsrNameStart.SelectedIndexChanged, cboRptSort_SysUsrNameEnd.SelectedIndexChanged
        Dim ActiveCombo As ComboBox = CType(sender, ComboBox)
        If (ActiveCombo.Name = cboRptSort_SysUsrNameStart.Name) Then
            'User changed start combobox
            If (ActiveCombo.SelectedIndex > cboRptSort_SysUsrNameEnd.SelectedIndex) Then
                cboRptSort_SysUsrNameEnd.SelectedIndex = ActiveCombo.SelectedIndex
            End If
        ElseIf (ActiveCombo.Name = cboRptSort_SysUsrNameEnd.Name) Then
            'User changed end combobox
            If (ActiveCombo.SelectedIndex < cboRptSort_SysUsrNameStart.SelectedIndex) Then
                cboRptSort_SysUsrNameStart.SelectedIndex = ActiveCombo.SelectedIndex
            End If
        End If
    End Sub

#End Region

End Class
