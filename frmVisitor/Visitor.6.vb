' Fills and guards the report filter controls of the visitor form, and opens the chosen report.
' Device tags and visitor card numbers are loaded from the database into paired start and end
' combo boxes. A shared change handler keeps each start selection at or before its end for tags,
' times and dates, and the card combos have their own handler for the same rule. The report
' chooser swaps panels and records SelectedReport, which the view button later reads to pick the
' query builder and to tell the viewer form which report to show.
Imports System.Data.SqlClient
Imports ITGSW01CliConfig
Imports Microsoft.Reporting.WinForms

Partial Public Class Visitor
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Fills both tag combos from the Reader table, with the filter fragments QueryCtrlType_MF and
    ''' QueryCtrlType_L spliced in between the SELECT and the ORDER BY. If the query fails, the user
    ''' is told and the error is logged, while an exception is only logged. The Finally block closes
    ''' the connection on every path, including the early Exit Sub.
    ''' </summary>
    Private Sub PopulateDeviceIntoComboBox()
        Dim DBConn As clsDB.clsDatabase = New clsDB.clsDatabase
        DBConn.DBServer = DBPath

        Try
            Dim Qry As String, Result As New ArrayList

            '@-----------------------------------------------------------
            '@COMMENT:    Populate the reader for lift devices
            '@-----------------------------------------------------------
            Qry = "SELECT ReaderTag FROM Reader " _
                & QueryCtrlType_MF & " AND  " & QueryCtrlType_L _
                & "  ORDER BY ReaderTag"


            ' ExecuteSQLQuery reports success through its return value and fills Result with one
            ' string per row, and the code here treats each row as pipe-separated fields.
            If Not DBConn.ExecuteSQLQuery(Qry, Result) Then           'Execute SQL statement and get the result stored in reader
                MsgBox("Unable to load devices", MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(0, "Visitor - PopulateDeviceIntoComboBox : Failed to retrieve info from Reader table <" & Qry & ">")
                Exit Sub
            End If

            If Result.Count > 0 Then
                For i As Integer = 0 To Result.Count - 1
                    ' Only the first field, the ReaderTag, is kept, and the same list goes into
                    ' the start and end combos so that their indexes line up, which the range
                    ' handler below relies on.
                    Dim SplitResult() As String = Split(Result(i), "|")                 'Split the result
                    cboRptActSort_STag.Items.Add(SplitResult(0))
                    cboRptActSort_ETag.Items.Add(SplitResult(0))

                Next
                ' Selecting index 0 raises the range handler: the end combo is still at -1, so the
                ' start index 0 is greater and the handler moves the end to 0 as well. The next
                ' line then finds it already there. If no rows come back, neither combo gets a
                ' selection.
                cboRptActSort_STag.SelectedIndex = 0
                cboRptActSort_ETag.SelectedIndex = 0

            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "Visitor - PopulateDeviceIntoComboBox: " & ex.Message)
        Finally
            DBConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns one two-digit code per checked transaction, made from the item's 1-based position in
    ''' the full list; checking the third item gives index 2, plus 1, formatted as "03". IndexOf
    ''' matches on the item's text, so two items with the same text both map to the first one's
    ''' position. On an exception the error is logged and whatever was gathered so far is returned,
    ''' and with nothing checked the list is empty.
    ''' </summary>
    Private Function GetSelectedTrans() As ArrayList
        Dim TransList As New ArrayList
        Dim i As Integer

        Try
            With clbRptActSort_Trans
                For i = 0 To .CheckedItems.Count - 1
                    TransList.Add(String.Format("{0:00}", .Items.IndexOf(.CheckedItems(i).ToString) + 1))
                Next
            End With
        Catch ex As Exception
            LOG.WriteErrLog(0, "Visitor - GetSelectedTrans(): " & ex.Message)
        End Try
        Return TransList
    End Function

    ''' <summary>
    ''' Loads the numbers of cards whose CardType is 'VST' into the start and end card combos,
    ''' following the same fail, log and close pattern as the device loader.
    ''' </summary>
    Private Sub PopulateCardNo()
        Dim DBConn As New clsDB.clsDatabase
        DBConn.DBServer = DBPath
        Dim Result As New ArrayList
        Dim Qry As String = "SELECT CardNo FROM Cards WHERE CardType = 'VST'"

        Try
            If Not DBConn.ExecuteSQLQuery(Qry, Result) Then           'Execute SQL statement and get the result stored in reader
                MsgBox("Unable to retrieve card number from database.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(0, "Visitor - PopulateCardNo : Failed to retrieve info from Cards table <" & Qry & ">")
                Exit Sub
            End If

            If Result.Count > 0 Then
                For i As Integer = 0 To Result.Count - 1
                    Dim SplitResult() As String = Split(Result(i), "|")                 'Split the result
                    ' Values are trimmed before being added, and setting both combos to index 0
                    ' goes through the card range handler just as the tag combos do.
                    cboRptActSort_SCardNo.Items.Add(SplitResult(0).Trim)
                    cboRptActSort_ECardNo.Items.Add(SplitResult(0).Trim)
                Next
                cboRptActSort_SCardNo.SelectedIndex = 0
                cboRptActSort_ECardNo.SelectedIndex = 0

            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "Visitor - PopulateCardNo : " & ex.Message)
        Finally
            DBConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Index 0 shows the records filter panel and index 1 the activity panel; each hides the other
    ''' panel and calls its loader, and any other index changes nothing. SelectedReport is assigned
    ''' after the loader call, and the view button uses it to choose the query.
    ''' </summary>
    Private Sub cboCPRpt_RptSelect_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCPRpt_RptSelect.SelectedIndexChanged
        Select Case sender.SelectedIndex
            Case 0  'Records
                Me.pnlTransRpt_VS.Visible = False
                Me.pnlTransRpt_VS.SendToBack()
                Me.PnlRegInfo_VS.Visible = True
                Me.PnlRegInfo_VS.BringToFront()
                Me.LoadVisitorRecordRpt()
                SelectedReport = 0
            Case 1  'Activity
                Me.pnlTransRpt_VS.Visible = True
                Me.pnlTransRpt_VS.BringToFront()
                Me.PnlRegInfo_VS.Visible = False
                Me.PnlRegInfo_VS.SendToBack()
                Me.LoadVisitorActRpt()
                SelectedReport = 1
        End Select
    End Sub

    ''' <summary>
    ''' Opens the viewer modally with the query for the current report. Each Generate call runs
    ''' first and QueryString is read right after it, so that call must leave the finished query
    ''' there. If SelectedReport is neither 0 nor 1, the viewer gets no RptQuery. The viewer is
    ''' disposed once ShowDialog returns, because a form shown as a dialog is not disposed when it
    ''' closes.
    ''' </summary>
    Private Sub btnViewRpt_VS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewRpt_VS.Click

        Dim ViewRptFrm As New frmRptViewer_VS
        ViewRptFrm.DBPath = DBPath
        Select Case SelectedReport
            Case 0
                GenerateRecordsQuery()
                ViewRptFrm.RptQuery = QueryString
            Case 1
                GenerateActivityQuery()
                ViewRptFrm.RptQuery = QueryString
        End Select

        ViewRptFrm.WhichReport = SelectedReport
        ViewRptFrm.ShowDialog(Me)
        ViewRptFrm.Dispose()

    End Sub

    ''' <summary>
    ''' Setting DialogResult to Cancel before closing means a caller that opened this form with
    ''' ShowDialog gets Cancel back.
    ''' </summary>
    Private Sub btnCancRpt_VS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancRpt_VS.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' The transaction list is usable only while the all-transactions box is unticked, so the two
    ''' choices never apply together.
    ''' </summary>
    Private Sub chkRptActSort_AllTrans_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRptActSort_AllTrans.CheckedChanged
        Me.clbRptActSort_Trans.Enabled = Not Me.chkRptActSort_AllTrans.Checked
    End Sub

    Private Sub chkRptActSort_Time_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRptActSort_Time.CheckedChanged
        Me.dtpRptActSort_STime.Enabled = Me.chkRptActSort_Time.Checked
        Me.dtpRptActSort_ETime.Enabled = Me.chkRptActSort_Time.Checked
    End Sub

    Private Sub chkRptActSort_Tag_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRptActSort_Tag.CheckedChanged
        Me.cboRptActSort_STag.Enabled = Me.chkRptActSort_Tag.Checked
        Me.cboRptActSort_ETag.Enabled = Me.chkRptActSort_Tag.Checked
    End Sub

    ''' <summary>
    ''' One handler keeps every start filter at or before its end, keyed on the name of the control
    ''' that changed. Each correction changes the other control, which raises this handler again for
    ''' that control. The en-US format is used because new dates and times are built as
    ''' month/day/year and hour:minute strings, and they must parse the same way under any machine
    ''' culture.
    ''' </summary>
    Private Sub Sorting_Options_Protection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRptActSort_STag.SelectedIndexChanged, cboRptActSort_ETag.SelectedIndexChanged, dtpRptActSort_STime.ValueChanged, dtpRptActSort_ETime.ValueChanged, dtpRptActSort_SDate.ValueChanged, dtpRptActSort_EDate.ValueChanged
        Dim MonthDay As String
        Dim EndMonthDay As String
        Dim SttMonthDay As String

        Dim usDTFI As System.Globalization.DateTimeFormatInfo = New System.Globalization.CultureInfo( _
    "en-US", False).DateTimeFormat

        Select Case sender.Name
            Case Me.cboRptActSort_STag.Name
                ' Tags are compared by list position, which follows tag order because the list was
                ' filled with ORDER BY ReaderTag.
                If cboRptActSort_STag.SelectedIndex > cboRptActSort_ETag.SelectedIndex Then
                    cboRptActSort_ETag.SelectedIndex = cboRptActSort_STag.SelectedIndex
                End If

            Case Me.cboRptActSort_ETag.Name
                If cboRptActSort_ETag.SelectedIndex < cboRptActSort_STag.SelectedIndex Then
                    cboRptActSort_STag.SelectedIndex = cboRptActSort_ETag.SelectedIndex
                End If

            Case Me.dtpRptActSort_STime.Name
                ' Compares by hour, then minute. A start of 10:50 against an end of 09:45 gives 50
                ' > 45, so the end takes the whole start value. A start of 10:30 against 09:45
                ' keeps the end's minutes, making the end 10:45. When the start hour is below the
                ' end hour, nothing changes.
                If Me.dtpRptActSort_STime.Value.Hour >= Me.dtpRptActSort_ETime.Value.Hour Then
                    If Me.dtpRptActSort_STime.Value.Minute > Me.dtpRptActSort_ETime.Value.Minute Then
                        Me.dtpRptActSort_ETime.Value = Me.dtpRptActSort_STime.Value
                    Else
                        ' A time-only string parses to that time on the current date.
                        Me.dtpRptActSort_ETime.Value = Convert.ToDateTime(Me.dtpRptActSort_STime.Value.Hour & ":" & Me.dtpRptActSort_ETime.Value.Minute, usDTFI)
                    End If
                End If

            Case Me.dtpRptActSort_ETime.Name
                If Me.dtpRptActSort_ETime.Value.Hour <= Me.dtpRptActSort_STime.Value.Hour Then
                    If Me.dtpRptActSort_ETime.Value.Minute < Me.dtpRptActSort_STime.Value.Minute Then
                        Me.dtpRptActSort_STime.Value = Me.dtpRptActSort_ETime.Value
                    Else
                        Me.dtpRptActSort_STime.Value = Convert.ToDateTime(Me.dtpRptActSort_ETime.Value.Hour & ":" & Me.dtpRptActSort_STime.Value.Minute, usDTFI)
                    End If
                End If

            ' When the start moves, the end gets the start's year, and when the start month is
            ' later, the end also gets the start's month, with the day kept where it fits.
            ' Example: a start of 10 Apr against an end of 31 Jan in the same year gives month 4 >
            ' 1, and day 10 is not above 31; April has 30 days, so the end becomes 30 Apr. Nothing
            ' changes while the start year is below the end year.
            Case Me.dtpRptActSort_SDate.Name
                '----------to change month----------------
                If Me.dtpRptActSort_SDate.Value.Year >= Me.dtpRptActSort_EDate.Value.Year Then
                    If Me.dtpRptActSort_SDate.Value.Month > Me.dtpRptActSort_EDate.Value.Month Then
                        '-----------to change day-------------
                        If Me.dtpRptActSort_SDate.Value.Day > Me.dtpRptActSort_EDate.Value.Day Then

                            ' A later start day as well as a later month means the end simply
                            ' copies the whole start value.
                            Me.dtpRptActSort_EDate.Value = Me.dtpRptActSort_SDate.Value
                        Else
                            ' MonthDay is a String, so the day count is converted on assignment
                            ' and back to a number for the comparison; it caps the end day so that
                            ' the built date exists.
                            MonthDay = Date.DaysInMonth(Me.dtpRptActSort_SDate.Value.Year, Me.dtpRptActSort_SDate.Value.Month)
                            If Me.dtpRptActSort_EDate.Value.Day > MonthDay Then
                                Me.dtpRptActSort_EDate.Value = Convert.ToDateTime(Me.dtpRptActSort_SDate.Value.Month & "/" & MonthDay & "/" & Me.dtpRptActSort_SDate.Value.Year, usDTFI)
                            Else
                                Me.dtpRptActSort_EDate.Value = Convert.ToDateTime(Me.dtpRptActSort_SDate.Value.Month & "/" & Me.dtpRptActSort_EDate.Value.Day & "/" & Me.dtpRptActSort_SDate.Value.Year, usDTFI)
                            End If
                        End If
                    Else
                        '-------------to change Day-----------------
                        If Me.dtpRptActSort_SDate.Value.Month = Me.dtpRptActSort_EDate.Value.Month Then
                            ' In the same month, a later start day is copied into the end;
                            ' otherwise only the start's year is carried over.
                            If Me.dtpRptActSort_SDate.Value.Day > Me.dtpRptActSort_EDate.Value.Day Then
                                Me.dtpRptActSort_EDate.Value = Convert.ToDateTime(Me.dtpRptActSort_EDate.Value.Month & "/" & Me.dtpRptActSort_SDate.Value.Day & "/" & Me.dtpRptActSort_SDate.Value.Year, usDTFI)
                            Else
                                ' The cap matters when years differ: an end of 29 Feb 2024 with a
                                ' start of 10 Feb 2025 gives 28 days, so the end becomes 28 Feb
                                ' 2025.
                                EndMonthDay = Date.DaysInMonth(Me.dtpRptActSort_SDate.Value.Year, Me.dtpRptActSort_SDate.Value.Month)
                                If Me.dtpRptActSort_EDate.Value.Day > EndMonthDay Then
                                    Me.dtpRptActSort_EDate.Value = Convert.ToDateTime(Me.dtpRptActSort_EDate.Value.Month & "/" & EndMonthDay & "/" & Me.dtpRptActSort_SDate.Value.Year, usDTFI)
                                Else
                                    Me.dtpRptActSort_EDate.Value = Convert.ToDateTime(Me.dtpRptActSort_EDate.Value.Month & "/" & Me.dtpRptActSort_EDate.Value.Day & "/" & Me.dtpRptActSort_SDate.Value.Year, usDTFI)
                                End If
                            End If
                        Else
                            ' The start month is earlier than the end month, so the year is
                            ' brought over from the start and the day is kept within the month.
                            Me.dtpRptActSort_EDate.Value = Convert.ToDateTime(Me.dtpRptActSort_EDate.Value.Month & "/" & Math.Min(Me.dtpRptActSort_EDate.Value.Day, Date.DaysInMonth(Me.dtpRptActSort_SDate.Value.Year, Me.dtpRptActSort_EDate.Value.Month)) & "/" & Me.dtpRptActSort_SDate.Value.Year, usDTFI)
                        End If
                    End If
                End If

            ' Mirrors the start-date case, moving the start to the end's year and, when the end
            ' month is earlier, to the end's month. Example: an end of 20 Feb against a start of
            ' 10 Mar in the same year gives day 20, not below 10, so the start becomes 10 Feb.
            ' Nothing changes while the end year is above the start year.
            Case Me.dtpRptActSort_EDate.Name
                '----------to change month----------------
                'If year up and month less ,dont allow to create---
                If Me.dtpRptActSort_EDate.Value.Year <= Me.dtpRptActSort_SDate.Value.Year Then


                    If Me.dtpRptActSort_EDate.Value.Month < Me.dtpRptActSort_SDate.Value.Month Then
                        '-----------to change day-------------
                        If Me.dtpRptActSort_EDate.Value.Day < Me.dtpRptActSort_SDate.Value.Day Then

                            ' An earlier end day as well as an earlier month means the start
                            ' copies the whole end value.
                            Me.dtpRptActSort_SDate.Value = Me.dtpRptActSort_EDate.Value
                        Else
                            SttMonthDay = Date.DaysInMonth(Me.dtpRptActSort_EDate.Value.Year, Me.dtpRptActSort_EDate.Value.Month)
                            If Me.dtpRptActSort_SDate.Value.Day > SttMonthDay Then
                                Me.dtpRptActSort_SDate.Value = Convert.ToDateTime(Me.dtpRptActSort_EDate.Value.Month & "/" & SttMonthDay & "/" & Me.dtpRptActSort_EDate.Value.Year, usDTFI)
                            Else
                                Me.dtpRptActSort_SDate.Value = Convert.ToDateTime(Me.dtpRptActSort_EDate.Value.Month & "/" & Me.dtpRptActSort_SDate.Value.Day & "/" & Me.dtpRptActSort_EDate.Value.Year, usDTFI)
                            End If
                        End If
                    Else
                        '-------------to change Day-----------------
                        If Me.dtpRptActSort_EDate.Value.Month = Me.dtpRptActSort_SDate.Value.Month Then
                            If Me.dtpRptActSort_EDate.Value.Day < Me.dtpRptActSort_SDate.Value.Day Then
                                ' In the same month, an earlier end day is copied into the start.
                                Me.dtpRptActSort_SDate.Value = Convert.ToDateTime(Me.dtpRptActSort_SDate.Value.Month & "/" & Me.dtpRptActSort_EDate.Value.Day & "/" & Me.dtpRptActSort_EDate.Value.Year, usDTFI)
                            Else
                                ' The count here is for the end's month, which on this branch is
                                ' also the start's month.
                                EndMonthDay = Date.DaysInMonth(Me.dtpRptActSort_EDate.Value.Year, Me.dtpRptActSort_EDate.Value.Month)
                                If Me.dtpRptActSort_SDate.Value.Day > EndMonthDay Then
                                    Me.dtpRptActSort_SDate.Value = Convert.ToDateTime(Me.dtpRptActSort_SDate.Value.Month & "/" & EndMonthDay & "/" & Me.dtpRptActSort_EDate.Value.Year, usDTFI)
                                Else
                                    Me.dtpRptActSort_SDate.Value = Convert.ToDateTime(Me.dtpRptActSort_SDate.Value.Month & "/" & Me.dtpRptActSort_SDate.Value.Day & "/" & Me.dtpRptActSort_EDate.Value.Year, usDTFI)
                                End If
                            End If
                        Else
                            ' The end month is later than the start month, so the year is
                            ' brought over from the end and the day is kept within the month.
                            Me.dtpRptActSort_SDate.Value = Convert.ToDateTime(Me.dtpRptActSort_SDate.Value.Month & "/" & Math.Min(Me.dtpRptActSort_SDate.Value.Day, Date.DaysInMonth(Me.dtpRptActSort_EDate.Value.Year, Me.dtpRptActSort_SDate.Value.Month)) & "/" & Me.dtpRptActSort_EDate.Value.Year, usDTFI)
                        End If
                    End If

                End If
        End Select
    End Sub

    ''' <summary>
    ''' The staff name combo is usable only while the staff box is ticked.
    ''' </summary>
    Private Sub ChkStaff_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkStaff.CheckedChanged
        If Me.ChkStaff.Checked = True Then
            Me.CbbStfName.Enabled = True
        Else
            Me.CbbStfName.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Applies the same start-at-or-before-end rule to card numbers, matching the sender by literal
    ''' control names. Positions follow the order in which the Cards query returned the rows, and
    ''' that query has no ORDER BY.
    ''' </summary>
    Private Sub cboRptActSort_SCardNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRptActSort_ECardNo.SelectedIndexChanged, cboRptActSort_SCardNo.SelectedIndexChanged
        Select Case sender.name
            Case "cboRptActSort_SCardNo"
                If cboRptActSort_SCardNo.SelectedIndex > cboRptActSort_ECardNo.SelectedIndex Then
                    cboRptActSort_ECardNo.SelectedIndex = cboRptActSort_SCardNo.SelectedIndex
                End If
            Case "cboRptActSort_ECardNo"
                If cboRptActSort_ECardNo.SelectedIndex < cboRptActSort_SCardNo.SelectedIndex Then
                    cboRptActSort_SCardNo.SelectedIndex = cboRptActSort_ECardNo.SelectedIndex
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Both card combos are usable only while the card number filter is ticked.
    ''' </summary>
    Private Sub chkRptActSort_CardNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRptActSort_CardNo.CheckedChanged
        Me.cboRptActSort_SCardNo.Enabled = Me.chkRptActSort_CardNo.Checked
        Me.cboRptActSort_ECardNo.Enabled = Me.chkRptActSort_CardNo.Checked
    End Sub

    ''' <summary>
    ''' Serves four records filter checkboxes, matched by literal name, and each one switches its
    ''' own start and end pickers on or off.
    ''' </summary>
    Private Sub chkVSRec_Time_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVSRec_ExpDate.CheckedChanged, chkVSRec_ReturnTime.CheckedChanged, chkVSRec_Time.CheckedChanged, ChkVSRec_ReturnDate.CheckedChanged
        Select Case sender.name
            Case "chkVSRec_Time"
                Me.dtpVSRec_TimeS.Enabled = Me.chkVSRec_Time.Checked
                Me.dtpVSRec_TimeE.Enabled = Me.chkVSRec_Time.Checked
            Case "chkVSRec_ExpDate"
                Me.dtpVSRec_ExpDateS.Enabled = Me.chkVSRec_ExpDate.Checked
                Me.dtpVSRec_ExpDateE.Enabled = Me.chkVSRec_ExpDate.Checked
            Case "ChkVSRec_ReturnDate"
                Me.dtpVSRec_RetDateS.Enabled = Me.ChkVSRec_ReturnDate.Checked
                Me.dtpVSRec_RetDateE.Enabled = Me.ChkVSRec_ReturnDate.Checked
            Case "chkVSRec_ReturnTime"
                Me.dtpVSRec_RetTimeS.Enabled = Me.chkVSRec_ReturnTime.Checked
                Me.dtpVSRec_RetTimeE.Enabled = Me.chkVSRec_ReturnTime.Checked

        End Select
    End Sub


End Class
