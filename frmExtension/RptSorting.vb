' Builds and shows a report of card expiry extension history, filtered by value ranges the user
' picks. The form's title text decides which card type, DAC or CPA, every query uses, and
' cbbRpt_SelectRpt rewrites that title and reloads the lists. On load and on each report switch,
' three Populate routines fill paired start and end combo boxes with distinct values from
' ExtCardExpDateHist, and paired change handlers keep each start no later than its end. Clicking
' the view button runs CreateExtExpDateHistRpt, which joins the ticked ranges into one WHERE
' clause, appends the chosen sort column and passes the query to a modal report viewer. Option
' Strict is off so that the handlers can read sender.name through late binding on a plain Object.
Option Strict Off
Option Explicit On

Public Class RptSorting
    ''' <summary>
    ''' Server setting the caller must assign before the form loads; each database object and the
    ''' report viewer receive it.
    ''' </summary>
    Public DBPath As String
    Public QueryString As String
    ''' <summary>
    ''' Column name appended after ORDER BY; only cbbRpt_OrderBy_SelectedIndexChanged sets it, and
    ''' it is Nothing until an item is picked.
    ''' </summary>
    Private OrderBy As String = Nothing
    Private LOG As New clsLogs.clsLogs
    ''' <summary>
    ''' Caption for the message boxes on this form.
    ''' </summary>
    Private FrmTitle As String = "MAIS 2 Client"
    'Make the necessary checkings
    Private Sub ChkCPRpt_EEDCardNo_CheckedChanged(sender As Object, e As EventArgs) Handles ChkRpt_EEDCardNo.CheckedChanged, chkRpt_OrderBy.CheckedChanged, _
                chkRpt_EEDStfNo.CheckedChanged, chkRpt_EEDStfName.CheckedChanged, chkRpt_EEDCurExpDate.CheckedChanged, chkRpt_EEDExtExpDate.CheckedChanged
        ' All six checkboxes share this handler, and every change re-evaluates each pair, so each
        ' filter's inputs are enabled exactly when its own checkbox is ticked, whichever box
        ' raised the event.
        If ChkRpt_EEDCardNo.Checked Then
            cbbRpt_EEDCardNoS.Enabled = True
            cbbRpt_EEDCardNoE.Enabled = True
        Else
            cbbRpt_EEDCardNoS.Enabled = False
            cbbRpt_EEDCardNoE.Enabled = False
        End If

        If chkRpt_EEDStfNo.Checked Then
            cbbRpt_EEDStfNoS.Enabled = True
            cbbRpt_EEDStfNoE.Enabled = True
        Else
            cbbRpt_EEDStfNoS.Enabled = False
            cbbRpt_EEDStfNoE.Enabled = False
        End If

        If chkRpt_EEDStfName.Checked Then
            cbbRpt_EEDStfNameS.Enabled = True
            cbbRpt_EEDStfNameE.Enabled = True
        Else
            cbbRpt_EEDStfNameS.Enabled = False
            cbbRpt_EEDStfNameE.Enabled = False
        End If

        If chkRpt_EEDCurExpDate.Checked Then
            dtpRpt_EEDCurExpDateS.Enabled = True
            dtpRpt_EEDCurExpDateE.Enabled = True
        Else
            dtpRpt_EEDCurExpDateS.Enabled = False
            dtpRpt_EEDCurExpDateE.Enabled = False
        End If

        If chkRpt_EEDExtExpDate.Checked Then
            dtpRpt_EEDExtExpDateS.Enabled = True
            dtpRpt_EEDExtExpDateE.Enabled = True
        Else
            dtpRpt_EEDExtExpDateS.Enabled = False
            dtpRpt_EEDExtExpDateE.Enabled = False
        End If

        ' The sort box follows chkRpt_OrderBy in the same way, though CreateExtExpDateHistRpt
        ' appends OrderBy whether or not that box is ticked.
        If chkRpt_OrderBy.Checked Then
            cbbRpt_OrderBy.Enabled = True
        Else
            cbbRpt_OrderBy.Enabled = False
        End If

    End Sub

    Private Sub cbbCPRpt_EEDCardNoS_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbbRpt_EEDCardNoS.SelectedIndexChanged, cbbRpt_EEDCardNoE.SelectedIndexChanged
        ' Keeps the start index no greater than the end index. Moving the start past the end drags
        ' the end along, so start 5 with end 3 sets the end to 5, and moving the end before the
        ' start pulls the start back. Setting the other box raises this handler again with that
        ' box as sender, but its condition is then false, so it stops after one step.
        If sender.name = "cbbRpt_EEDCardNoS" Then
            If cbbRpt_EEDCardNoS.SelectedIndex > cbbRpt_EEDCardNoE.SelectedIndex Then
                cbbRpt_EEDCardNoE.SelectedIndex = cbbRpt_EEDCardNoS.SelectedIndex
            End If
        ElseIf sender.name = "cbbRpt_EEDCardNoE" Then
            If cbbRpt_EEDCardNoE.SelectedIndex < cbbRpt_EEDCardNoS.SelectedIndex Then
                cbbRpt_EEDCardNoS.SelectedIndex = cbbRpt_EEDCardNoE.SelectedIndex
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same start-before-end rule for the staff number pair; the indexes are list positions, which
    ''' follow the query's ORDER BY StaffNo.
    ''' </summary>
    Private Sub chkCPRpt_EEDStfNoS_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbbRpt_EEDStfNoS.SelectedIndexChanged, cbbRpt_EEDStfNoE.SelectedIndexChanged
        If sender.name = "cbbRpt_EEDStfNoS" Then
            If cbbRpt_EEDStfNoS.SelectedIndex > cbbRpt_EEDStfNoE.SelectedIndex Then
                cbbRpt_EEDStfNoE.SelectedIndex = cbbRpt_EEDStfNoS.SelectedIndex
            End If

        ElseIf sender.name = "cbbRpt_EEDStfNoE" Then
            If cbbRpt_EEDStfNoE.SelectedIndex < cbbRpt_EEDStfNoS.SelectedIndex Then
                cbbRpt_EEDStfNoS.SelectedIndex = cbbRpt_EEDStfNoE.SelectedIndex
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same rule for the staff name pair, whose list order comes from ORDER BY Personnel.Name.
    ''' </summary>
    Private Sub cbbCPRpt_EEDStfNameS_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbbRpt_EEDStfNameS.SelectedIndexChanged, cbbRpt_EEDStfNameE.SelectedIndexChanged
        If sender.name = "cbbRpt_EEDStfNameS" Then
            If cbbRpt_EEDStfNameS.SelectedIndex > cbbRpt_EEDStfNameE.SelectedIndex Then
                cbbRpt_EEDStfNameE.SelectedIndex = cbbRpt_EEDStfNameS.SelectedIndex
            End If

        ElseIf sender.name = "cbbRpt_EEDStfNameE" Then
            If cbbRpt_EEDStfNameE.SelectedIndex < cbbRpt_EEDStfNameS.SelectedIndex Then
                cbbRpt_EEDStfNameS.SelectedIndex = cbbRpt_EEDStfNameE.SelectedIndex
            End If
        End If
    End Sub

    ''' <summary>
    ''' The date pickers follow the same rule by comparing Value itself: a start later than the end
    ''' pushes the end up to it, and an end earlier than the start pulls the start down.
    ''' </summary>
    Private Sub dtpCPRpt_EEDCurExpDateS_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpRpt_EEDCurExpDateS.ValueChanged, dtpRpt_EEDCurExpDateE.ValueChanged
        If sender.name = "dtpRpt_EEDCurExpDateS" Then
            If dtpRpt_EEDCurExpDateS.Value > dtpRpt_EEDCurExpDateE.Value Then
                dtpRpt_EEDCurExpDateE.Value = dtpRpt_EEDCurExpDateS.Value
            End If
        ElseIf sender.name = "dtpRpt_EEDCurExpDateE" Then
            If dtpRpt_EEDCurExpDateE.Value < dtpRpt_EEDCurExpDateS.Value Then
                dtpRpt_EEDCurExpDateS.Value = dtpRpt_EEDCurExpDateE.Value
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same clamp for the extended expiry date pair.
    ''' </summary>
    Private Sub dtpCPRpt_EEDExtExpDateS_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpRpt_EEDExtExpDateS.ValueChanged, dtpRpt_EEDExtExpDateE.ValueChanged
        If sender.name = "dtpRpt_EEDExtExpDateS" Then
            If dtpRpt_EEDExtExpDateS.Value > dtpRpt_EEDExtExpDateE.Value Then
                dtpRpt_EEDExtExpDateE.Value = dtpRpt_EEDExtExpDateS.Value
            End If
        ElseIf sender.name = "dtpRpt_EEDExtExpDateE" Then
            If dtpRpt_EEDExtExpDateE.Value < dtpRpt_EEDExtExpDateS.Value Then
                dtpRpt_EEDExtExpDateS.Value = dtpRpt_EEDExtExpDateE.Value
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills both card number boxes with the distinct card numbers recorded for the current card
    ''' type and sets them to span the whole list. The database object is closed in Finally on every
    ''' path, including the Exit Sub returns inside Try.
    ''' </summary>
    Private Sub PopulateCarParkEEDCardNo()
        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath
        Try
            Dim Sql As String, SplitInfo() As String, tWhich As String = Nothing
            Dim RetrievedData As ArrayList
            Dim i As Integer

            ' The form title is the only source of the card type; a title that matches neither
            ' text stops here with a message, and no query is run.
            If Me.Text = "Sorting : Cards Expiry Date" Then
                tWhich = "DAC"
            ElseIf Me.Text = "Sorting : Car Park Expiry Date" Then
                tWhich = "CPA"
            End If

            If tWhich Is Nothing Then
                MsgBox("Invalid card type. The current expiry date data cannot be retrieved.", MsgBoxStyle.Critical, FrmTitle)
                Exit Sub
            End If

            Sql = "SELECT DISTINCT CardNo FROM ExtCardExpDateHist WHERE CardType = '" & tWhich & "' ORDER BY CardNo"
            RetrievedData = New ArrayList()
            ' Both boxes are emptied before the query, so values from the other card type do not
            ' survive a report switch, even when the query then fails.
            cbbRpt_EEDCardNoS.Items.Clear()
            cbbRpt_EEDCardNoE.Items.Clear()
            If db.ExecuteSQLQuery(Sql, RetrievedData) = False Then
                MsgBox("Unable to retrieve the car park card no from the database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(ErrorLogType.ApplicationLog, "RptSorting - PopulateCarParkEEDCardNo : Failed to retrieve info from ExtCardExpDateHist table <" & Sql & ">")
                Exit Sub
            End If

            If RetrievedData.Count > 0 Then
                For i = 0 To RetrievedData.Count - 1
                    ' Each returned row is split on '|' and only its first field, trimmed, becomes
                    ' an item in both boxes.
                    SplitInfo = Split(RetrievedData.Item(i), "|")
                    cbbRpt_EEDCardNoS.Items.Add(Trim(SplitInfo(0)))
                    cbbRpt_EEDCardNoE.Items.Add(Trim(SplitInfo(0)))
                Next
                ' The start goes to the first item and the end to the last, so by default the
                ' range covers every value. With three rows, setting the start to 0 while the end
                ' is still -1 makes the pair handler raise the end to 0, and the next line then
                ' moves it to 2.
                cbbRpt_EEDCardNoS.SelectedIndex = 0
                cbbRpt_EEDCardNoE.SelectedIndex = RetrievedData.Count - 1
                ChkRpt_EEDCardNo.Enabled = True
            Else
                ' With no rows the checkbox is disabled, so this filter cannot be switched on.
                ChkRpt_EEDCardNo.Enabled = False
            End If
        Catch Ex As Exception
            Dim LOG As New clsLogs.clsLogs
            LOG.WriteErrLog(ErrorLogType.ApplicationLog, "RptSorting - PopulateCarParkEEDCardNo : " & Ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as PopulateCarParkEEDCardNo, for distinct staff numbers; only the wording of
    ''' the logged message depends on the title.
    ''' </summary>
    Private Sub PopulateCarParkEEDStfNo()
        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath
        Try
            Dim Sql As String, SplitInfo() As String, tWhich As String = Nothing
            Dim RetrievedData As ArrayList
            Dim i As Integer

            If Me.Text = "Sorting : Cards Expiry Date" Then
                tWhich = "DAC"
            ElseIf Me.Text = "Sorting : Car Park Expiry Date" Then
                tWhich = "CPA"
            End If

            If tWhich Is Nothing Then
                MsgBox("Invalid card type. The current expiry date data cannot be retrieved.", MsgBoxStyle.Critical, FrmTitle)
                Exit Sub
            End If

            Sql = "SELECT DISTINCT StaffNo FROM ExtCardExpDateHist WHERE CardType = '" & tWhich & "' ORDER BY StaffNo"
            RetrievedData = New ArrayList()
            cbbRpt_EEDStfNoS.Items.Clear()
            cbbRpt_EEDStfNoE.Items.Clear()
            If db.ExecuteSQLQuery(Sql, RetrievedData) = False Then
                MsgBox("Unable to retrieve the car park staff no from the database.", MsgBoxStyle.Critical, FrmTitle)
                If Me.Text = "Sorting : Cards Expiry Date" Then
                    LOG.WriteErrLog(ErrorLogType.ApplicationLog, "RptSorting - PopulateCarParkEEDStfNo : Failed to retrieve info from Cards table <" & Sql & ">")
                ElseIf Me.Text = "Sorting : Car Park Expiry Date" Then
                    LOG.WriteErrLog(ErrorLogType.ApplicationLog, "RptSorting - PopulateCarParkEEDStfNo : Failed to retrieve info from CP_Card table <" & Sql & ">")
                End If
                Exit Sub
            End If

            If RetrievedData.Count > 0 Then
                For i = 0 To RetrievedData.Count - 1
                    SplitInfo = Split(RetrievedData.Item(i), "|")
                    cbbRpt_EEDStfNoS.Items.Add(Trim(SplitInfo(0)))
                    cbbRpt_EEDStfNoE.Items.Add(Trim(SplitInfo(0)))
                Next
                cbbRpt_EEDStfNoS.SelectedIndex = 0
                cbbRpt_EEDStfNoE.SelectedIndex = RetrievedData.Count - 1
                chkRpt_EEDStfNo.Enabled = True
            Else
                chkRpt_EEDStfNo.Enabled = False
            End If
        Catch Ex As Exception
            LOG.WriteErrLog(ErrorLogType.ApplicationLog, "RptSorting - PopulateCarParkEEDStfNo : " & Ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern for distinct staff names, taken through an inner join on StaffNo, so history
    ''' rows whose staff number has no Personnel record add no name.
    ''' </summary>
    Private Sub PopulateCarParkEEDStfName()
        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath
        Try
            Dim Sql As String, SplitInfo() As String, tWhich As String = Nothing
            Dim RetrievedData As ArrayList
            Dim i As Int16

            If Me.Text = "Sorting : Cards Expiry Date" Then
                tWhich = "DAC"
            ElseIf Me.Text = "Sorting : Car Park Expiry Date" Then
                tWhich = "CPA"
            End If

            If tWhich Is Nothing Then
                MsgBox("Invalid card type. The current expiry date data cannot be retrieved.", MsgBoxStyle.Critical, FrmTitle)
                Exit Sub
            End If

            Sql = "SELECT DISTINCT Personnel.Name " & _
                    "FROM ExtCardExpDateHist INNER JOIN  Personnel ON ExtCardExpDateHist.StaffNo = Personnel.StaffNo " & _
                    " WHERE CardType = '" & tWhich & "' ORDER BY Personnel.Name"
            RetrievedData = New ArrayList()
            cbbRpt_EEDStfNameS.Items.Clear()
            cbbRpt_EEDStfNameE.Items.Clear()
            If db.ExecuteSQLQuery(Sql, RetrievedData) = False Then
                MsgBox("Unable to retrieve the staff name from the databse.", MsgBoxStyle.Critical, FrmTitle)
                If Me.Text = "Sorting : Cards Expiry Date" Then
                    LOG.WriteErrLog(ErrorLogType.ApplicationLog, "RptSorting - PopulateCarParkEEDStfName : Failed to retrieve info from Cards table <" & Sql & ">")
                ElseIf Me.Text = "Sorting : Car Park Expiry Date" Then
                    LOG.WriteErrLog(ErrorLogType.ApplicationLog, "RptSorting - PopulateCarParkEEDStfName : Failed to retrieve info from CP_Caard table <" & Sql & ">")
                End If
                Exit Sub
            End If

            If RetrievedData.Count > 0 Then
                For i = 0 To RetrievedData.Count - 1
                    SplitInfo = Split(RetrievedData.Item(i), "|")
                    cbbRpt_EEDStfNameS.Items.Add(Trim(SplitInfo(0)))
                    cbbRpt_EEDStfNameE.Items.Add(Trim(SplitInfo(0)))
                Next
                cbbRpt_EEDStfNameS.SelectedIndex = 0
                cbbRpt_EEDStfNameE.SelectedIndex = RetrievedData.Count - 1
                chkRpt_EEDStfName.Enabled = True
            Else
                chkRpt_EEDStfName.Enabled = False
            End If
        Catch Ex As Exception
            LOG.WriteErrLog(ErrorLogType.ApplicationLog, "RptSorting - PopulateCarParkEEDStfName : " & Ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Builds the report query from the ticked filters and opens the report viewer modally; any
    ''' exception is written to the log rather than shown.
    ''' </summary>
    Private Sub CreateExtExpDateHistRpt()
        Try
            Dim Sql As String
            Dim Report As frmReport.frmReportViewer
            Dim tWhich As String = Nothing

            If Me.Text = "Sorting : Cards Expiry Date" Then
                tWhich = "DAC"
            ElseIf Me.Text = "Sorting : Car Park Expiry Date" Then
                tWhich = "CPA"
            End If

            If tWhich Is Nothing Then
                MsgBox("Invalid card type. The current expiry date data cannot be retrieved.", MsgBoxStyle.Critical, FrmTitle)
                Exit Sub
            End If

            ' The base query always restricts rows to the current card type, so every filter below
            ' is attached with AND.
            Sql = "SELECT ExtCardExpDateHist.CardNo, ExtCardExpDateHist.StaffNo, Personnel.Name, ExtCardExpDateHist.CurExpDate, " & _
                    "ExtCardExpDateHist.ExtExpDate, ExtCardExpDateHist.Remark FROM    ExtCardExpDateHist INNER JOIN " & _
                    " Personnel ON ExtCardExpDateHist.StaffNo = Personnel.StaffNo WHERE CardType = '" & tWhich & "'"
            ' The empty Then branch means that with no filter ticked the query keeps only the card
            ' type condition.
            If ChkRpt_EEDCardNo.Checked = False And chkRpt_EEDStfNo.Checked = False And chkRpt_EEDStfName.Checked = False _
                    And chkRpt_EEDCurExpDate.Checked = False And chkRpt_EEDExtExpDate.Checked = False Then
            Else
                ' This leading AND joins the first chosen range to the card type condition; each
                ' later range adds its own AND only when an earlier checkbox in this fixed order
                ' is ticked. With only staff number and current expiry ticked, the text reads
                ' WHERE CardType = '...' AND (StaffNo range) AND (CurExpDate range).
                If ChkRpt_EEDCardNo.Checked Or chkRpt_EEDStfNo.Checked Or chkRpt_EEDStfName.Checked Or chkRpt_EEDCurExpDate.Checked Or chkRpt_EEDExtExpDate.Checked Then
                    Sql = Sql & " AND "
                End If

                If ChkRpt_EEDCardNo.Checked Then
                    ' Ranges include both ends and compare as text; single quotes in the box text
                    ' are doubled so that each value stays inside its SQL string literal.
                    Sql = Sql & " (ExtCardExpDateHist.CardNo >= '" & cbbRpt_EEDCardNoS.Text.Trim.Replace("'", "''") & "' AND ExtCardExpDateHist.CardNo <= '" & cbbRpt_EEDCardNoE.Text.Trim.Replace("'", "''") & "') "
                End If

                If chkRpt_EEDStfNo.Checked Then
                    If ChkRpt_EEDCardNo.Checked Then
                        Sql = Sql & " AND "
                    End If
                    Sql = Sql & " (ExtCardExpDateHist.StaffNo >= '" & cbbRpt_EEDStfNoS.Text.Trim.Replace("'", "''") & "' AND ExtCardExpDateHist.StaffNo <= '" & cbbRpt_EEDStfNoE.Text.Trim.Replace("'", "''") & "') "
                End If

                If chkRpt_EEDStfName.Checked Then
                    If ChkRpt_EEDCardNo.Checked Or chkRpt_EEDStfNo.Checked Then
                        Sql = Sql & " AND "
                    End If
                    Sql = Sql & " (Personnel.Name >= '" & cbbRpt_EEDStfNameS.Text.Trim.Replace("'", "''") & "' AND Personnel.Name <= '" & cbbRpt_EEDStfNameE.Text.Trim.Replace("'", "''") & "') "
                End If

                If chkRpt_EEDCurExpDate.Checked Then
                    If ChkRpt_EEDCardNo.Checked Or chkRpt_EEDStfNo.Checked Or chkRpt_EEDStfName.Checked Then
                        Sql = Sql & " AND "
                    End If
                    ' Dates are written as yyyyMMdd text, so a text comparison orders them by
                    ' calendar, since each field has a fixed width and the year comes first.
                    Sql = Sql & " (ExtCardExpDateHist.CurExpDate >= '" & dtpRpt_EEDCurExpDateS.Value.ToString("yyyyMMdd") & "' AND ExtCardExpDateHist.CurExpDate <= '" & dtpRpt_EEDCurExpDateE.Value.ToString("yyyyMMdd") & "') "
                End If
                If chkRpt_EEDExtExpDate.Checked Then
                    If ChkRpt_EEDCardNo.Checked Or chkRpt_EEDStfNo.Checked Or chkRpt_EEDStfName.Checked Or chkRpt_EEDCurExpDate.Checked Then
                        Sql = Sql & " AND "
                    End If
                    Sql = Sql & " (ExtCardExpDateHist.ExtExpDate >= '" & dtpRpt_EEDExtExpDateS.Value.ToString("yyyyMMdd") & "' AND ExtCardExpDateHist.ExtExpDate <= '" & dtpRpt_EEDExtExpDateE.Value.ToString("yyyyMMdd") & "') "
                End If
            End If

            ' The viewer receives the finished query with OrderBy appended, the same DBPath and
            ' the report kind; ShowDialog blocks until the viewer closes, after which it is
            ' disposed.
            Report = New frmReport.frmReportViewer
            Report.RptQuery = Sql & " ORDER BY " & OrderBy
            Report.DBPath = DBPath
            Report.WhichReport = frmReport.eReports.ExtCardExpDateHist
            Report.ShowDialog(Me)
            Report.Dispose()
        Catch ex As Exception

            Dim LOG As New clsLogs.clsLogs
            LOG.WriteErrLog(ErrorLogType.ApplicationLog, "RptSorting - CreateExtExpDateHistRpt : " & ex.Message)
        End Try
    End Sub

    Private Sub btnRptExpDate_View_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRpt_ViewRpt.Click
        CreateExtExpDateHistRpt()
    End Sub

    Private Sub btnRptExpDate_Canc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRpt_Canc.Click
        ' Closes and releases the form without showing a report.
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Loads the three range lists and selects the first sort option before choosing the report
    ''' entry that matches the title; if that choice changes the index,
    ''' cbbRpt_SelectRpt_SelectedIndexChanged runs and rebuilds the sort list and all three range
    ''' lists.
    ''' </summary>
    Private Sub RptSorting_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        PopulateCarParkEEDStfName()
        PopulateCarParkEEDCardNo()
        PopulateCarParkEEDStfNo()
        cbbRpt_OrderBy.SelectedIndex = 0

        If Me.Text = "Sorting : Cards Expiry Date" Then
            cbbRpt_SelectRpt.SelectedIndex = 0
        ElseIf Me.Text = "Sorting : Car Park Expiry Date" Then
            cbbRpt_SelectRpt.SelectedIndex = 1
        End If
        btnRpt_ViewRpt.Focus()
    End Sub

    ''' <summary>
    ''' Switching reports rewrites the title first, because every Populate routine reads the card
    ''' type from Me.Text; the sort list is then rebuilt and the three range lists are reloaded for
    ''' the new type.
    ''' </summary>
    Private Sub cbbRpt_SelectRpt_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbbRpt_SelectRpt.SelectedIndexChanged
        If cbbRpt_SelectRpt.SelectedIndex = 0 Then
            Me.Text = "Sorting : Cards Expiry Date"
        ElseIf cbbRpt_SelectRpt.SelectedIndex = 1 Then
            Me.Text = "Sorting : Car Park Expiry Date"
        End If
        ' After the rebuild no sort item is selected until the user picks one, and OrderBy keeps
        ' its earlier value until then.
        PopulateOrderBY()

        PopulateCarParkEEDStfName()
        PopulateCarParkEEDCardNo()
        PopulateCarParkEEDStfNo()
    End Sub

    Private Sub cbbRpt_OrderBy_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbbRpt_OrderBy.SelectedIndexChanged
        ' Maps list positions to column names, so the five items added by PopulateOrderBY must
        ' stay in this order. Any other index, including -1, matches no branch and leaves OrderBy
        ' unchanged.
        If cbbRpt_OrderBy.SelectedIndex = 0 Then
            OrderBy = "CardNo"
        ElseIf cbbRpt_OrderBy.SelectedIndex = 1 Then
            OrderBy = "StaffNo"
        ElseIf cbbRpt_OrderBy.SelectedIndex = 2 Then
            OrderBy = "Personnel.Name"
        ElseIf cbbRpt_OrderBy.SelectedIndex = 3 Then
            OrderBy = "CurExpDate"
        ElseIf cbbRpt_OrderBy.SelectedIndex = 4 Then
            OrderBy = "ExtExpDate"
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the five sort options; cbbRpt_OrderBy_SelectedIndexChanged maps their positions to
    ''' columns.
    ''' </summary>
    Private Sub PopulateOrderBY()
        cbbRpt_OrderBy.Items.Clear()
        cbbRpt_OrderBy.Items.Add("Card No.")
        cbbRpt_OrderBy.Items.Add("Staff No.")
        cbbRpt_OrderBy.Items.Add("Staff Name")
        cbbRpt_OrderBy.Items.Add("Current Expiry Date")
        cbbRpt_OrderBy.Items.Add("Extend Expiry Date")
    End Sub
End Class
