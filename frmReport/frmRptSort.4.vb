' Shows the sort panel that matches the report chosen in SortWhichReport, hides every other panel,
' titles and sizes the form, and fills that panel's lists from the database. The fill routines
' share one pattern: point SQL at DBPath, run a query into an ArrayList of pipe-delimited rows,
' keep the trimmed first field, and load it into a start and an end combo box. Each range has a
' show-all check box that selects the first and last entries, and the combos' change handler
' unticks that box again. The Create...Query routines turn the chosen range into the shared
' QueryString, doubling single quotes in the combo text.
Imports System.Data.SqlClient
Imports ZALVINIA_DAL

Partial Public Class frmRptSort
    Inherits System.Windows.Forms.Form

#Region "Variables"


#End Region

#Region "Sub Routine"
    ''' <summary>
    ''' Every case sets the Visible flag of all fourteen sort panels so that exactly one panel is
    ''' shown, and only then calls the loader for that panel. SortWhichReport values outside 1 to 14
    ''' match no case and leave the form's title, height and panels as they were.
    ''' </summary>
    Private Sub ShowWhichSortView()

        ' Heights are set per report: 234 for door timer, door timezone, door accessibility,
        ' system group and audit trail, 255 for unregistered cards, 292 for temporary cards, card
        ' location and system user, 310 for access devices, 315 for security status and 367 for
        ' personnel and cards. Case 13 sets no height and keeps whatever the form already has.
        Select Case SortWhichReport
            Case 1 ' Door Timer Report
                Me.Text = "Report Sorting : Door Timer"
                Me.Height = 234
                Me.pnlRptSort_DoorTimer.Visible = True
                Me.pnlRptSort_DoorTZ.Visible = False
                Me.pnlRptSort_DoorAcc.Visible = False
                Me.pnlRptSort_Person.Visible = False
                Me.pnlRptSort_Cards.Visible = False
                Me.pnlRptSort_TempCards.Visible = False
                Me.pnlRptSort_CardLoc.Visible = False
                Me.pnlRptSort_SysUsr.Visible = False
                Me.pnlRptSort_SysGrp.Visible = False
                Me.pnlRptSort_AuditTrail.Visible = False
                Me.pnlRptSort_DevInfo.Visible = False
                Me.PnlRptSort_Unreg.Visible = False
                Me.PnlRptSort_APBStatus.Visible = False
                Me.pnlSecurityStatus.Visible = False
                ' Raising the shown panel in the z-order keeps it above any sibling panel that
                ' occupies the same area.
                Me.pnlRptSort_DoorTimer.BringToFront()
                Call Me.GetDoorTimerValues()
            Case 2 ' Door Timezone Report
                Me.Text = "Report Sorting : Door Timezone"
                Me.Height = 234
                Me.pnlRptSort_DoorTimer.Visible = False
                Me.pnlRptSort_DoorTZ.Visible = True
                Me.pnlRptSort_DoorAcc.Visible = False
                Me.pnlRptSort_Person.Visible = False
                Me.pnlRptSort_Cards.Visible = False
                Me.pnlRptSort_TempCards.Visible = False
                Me.pnlRptSort_CardLoc.Visible = False
                Me.pnlRptSort_SysUsr.Visible = False
                Me.pnlRptSort_SysGrp.Visible = False
                Me.pnlRptSort_AuditTrail.Visible = False
                Me.pnlRptSort_DevInfo.Visible = False
                Me.PnlRptSort_Unreg.Visible = False
                Me.PnlRptSort_APBStatus.Visible = False
                Me.pnlSecurityStatus.Visible = False
                Me.pnlRptSort_DoorTZ.BringToFront()
                Call Me.GetDoorTZValues()
            Case 3 ' Door Accessibility Report
                Me.Text = "Report Sorting : Door Accessibility"
                Me.Height = 234
                Me.pnlRptSort_DoorTimer.Visible = False
                Me.pnlRptSort_DoorTZ.Visible = False
                Me.pnlRptSort_DoorAcc.Visible = True
                Me.pnlRptSort_Person.Visible = False
                Me.pnlRptSort_Cards.Visible = False
                Me.pnlRptSort_TempCards.Visible = False
                Me.pnlRptSort_CardLoc.Visible = False
                Me.pnlRptSort_SysUsr.Visible = False
                Me.pnlRptSort_SysGrp.Visible = False
                Me.pnlRptSort_AuditTrail.Visible = False
                Me.pnlRptSort_DevInfo.Visible = False
                Me.PnlRptSort_Unreg.Visible = False
                Me.PnlRptSort_APBStatus.Visible = False
                Me.pnlSecurityStatus.Visible = False
                Me.pnlRptSort_DoorAcc.BringToFront()
                Call Me.GetDoorAccValues()
            Case 4 ' Personnel Report
                ' The personnel title and the staff number, department and position check box
                ' labels take their wording from captions on fParent rather than fixed text.
                Me.Text = "Report Sorting : " & fParent.CPersonnel
                Me.Height = 367
                Me.pnlRptSort_DoorTimer.Visible = False
                Me.pnlRptSort_DoorTZ.Visible = False
                Me.pnlRptSort_DoorAcc.Visible = False
                Me.pnlRptSort_Person.Visible = True
                Me.pnlRptSort_Cards.Visible = False
                Me.pnlRptSort_TempCards.Visible = False
                Me.pnlRptSort_CardLoc.Visible = False
                Me.pnlRptSort_SysUsr.Visible = False
                Me.pnlRptSort_SysGrp.Visible = False
                Me.pnlRptSort_AuditTrail.Visible = False
                Me.pnlRptSort_DevInfo.Visible = False
                Me.PnlRptSort_Unreg.Visible = False
                Me.PnlRptSort_APBStatus.Visible = False
                Me.pnlSecurityStatus.Visible = False
                Me.pnlRptSort_Person.BringToFront()
                Me.chkRptSort_PersonStfNo.Text = fParent.CPersonnel & " No"
                Me.chkRptSort_PersonDept.Text = fParent.CDepartment
                Me.chkRptSort_PersonPost.Text = fParent.CPosition
                Call Me.GetPersonnelValues()
            Case 5 ' Card Report
                Me.Text = "Report Sorting : Cards"
                Me.Height = 367
                Me.pnlRptSort_DoorTimer.Visible = False
                Me.pnlRptSort_DoorTZ.Visible = False
                Me.pnlRptSort_DoorAcc.Visible = False
                Me.pnlRptSort_Person.Visible = False
                Me.pnlRptSort_Cards.Visible = True
                Me.pnlRptSort_TempCards.Visible = False
                Me.pnlRptSort_CardLoc.Visible = False
                Me.pnlRptSort_SysUsr.Visible = False
                Me.pnlRptSort_SysGrp.Visible = False
                Me.pnlRptSort_AuditTrail.Visible = False
                Me.pnlRptSort_DevInfo.Visible = False
                Me.PnlRptSort_Unreg.Visible = False
                Me.PnlRptSort_APBStatus.Visible = False
                Me.pnlSecurityStatus.Visible = False
                Me.pnlRptSort_Cards.BringToFront()
                ' The card panel labels its staff check box from fParent.CStaff, whereas the
                ' personnel panel uses CPersonnel.
                Me.chkRptSort_CardsStaff.Text = fParent.CStaff & " No"
                Me.chkRptSort_CardsDept.Text = fParent.CDepartment
                Me.chkRptSort_CardsPost.Text = fParent.CPosition
                Call Me.GetCardValues()
            Case 6 ' Temporary Card Report
                Me.Text = "Report Sorting : Temporary Cards"
                Me.Height = 292
                Me.pnlRptSort_DoorTimer.Visible = False
                Me.pnlRptSort_DoorTZ.Visible = False
                Me.pnlRptSort_DoorAcc.Visible = False
                Me.pnlRptSort_Person.Visible = False
                Me.pnlRptSort_Cards.Visible = False
                Me.pnlRptSort_TempCards.Visible = True
                Me.pnlRptSort_CardLoc.Visible = False
                Me.pnlRptSort_SysUsr.Visible = False
                Me.pnlRptSort_SysGrp.Visible = False
                Me.pnlRptSort_AuditTrail.Visible = False
                Me.pnlRptSort_DevInfo.Visible = False
                Me.PnlRptSort_Unreg.Visible = False
                Me.PnlRptSort_APBStatus.Visible = False
                Me.pnlSecurityStatus.Visible = False
                Me.pnlRptSort_TempCards.BringToFront()
                Me.chkRptSort_TmpCardStaffNo.Text = fParent.CStaff & " No"
                Call Me.GetTempCardValues()
            Case 7 ' Card Location Report
                Me.Text = "Report Sorting : Card Location"
                Me.Height = 292
                Me.pnlRptSort_DoorTimer.Visible = False
                Me.pnlRptSort_DoorTZ.Visible = False
                Me.pnlRptSort_DoorAcc.Visible = False
                Me.pnlRptSort_Person.Visible = False
                Me.pnlRptSort_Cards.Visible = False
                Me.pnlRptSort_TempCards.Visible = False
                Me.pnlRptSort_CardLoc.Visible = True
                Me.pnlRptSort_SysUsr.Visible = False
                Me.pnlRptSort_SysGrp.Visible = False
                Me.pnlRptSort_AuditTrail.Visible = False
                Me.pnlRptSort_DevInfo.Visible = False
                Me.PnlRptSort_Unreg.Visible = False
                Me.PnlRptSort_APBStatus.Visible = False
                Me.pnlSecurityStatus.Visible = False
                Me.pnlRptSort_CardLoc.BringToFront()
                Call Me.GetCardLocValues()
            Case 8 ' System User Report
                Me.Text = "Report Sorting : System User"
                Me.Height = 292
                Me.pnlRptSort_DoorTimer.Visible = False
                Me.pnlRptSort_DoorTZ.Visible = False
                Me.pnlRptSort_DoorAcc.Visible = False
                Me.pnlRptSort_Person.Visible = False
                Me.pnlRptSort_Cards.Visible = False
                Me.pnlRptSort_TempCards.Visible = False
                Me.pnlRptSort_CardLoc.Visible = False
                Me.pnlRptSort_SysUsr.Visible = True
                Me.pnlRptSort_SysGrp.Visible = False
                Me.pnlRptSort_AuditTrail.Visible = False
                Me.pnlRptSort_DevInfo.Visible = False
                Me.PnlRptSort_Unreg.Visible = False
                Me.PnlRptSort_APBStatus.Visible = False
                Me.pnlSecurityStatus.Visible = False
                Me.pnlRptSort_SysUsr.BringToFront()
                Call Me.GetSysUsrValues()
            Case 9 ' System Group Report
                Me.Text = "Report Sorting : System Group"
                Me.Height = 234
                Me.pnlRptSort_DoorTimer.Visible = False
                Me.pnlRptSort_DoorTZ.Visible = False
                Me.pnlRptSort_DoorAcc.Visible = False
                Me.pnlRptSort_Person.Visible = False
                Me.pnlRptSort_Cards.Visible = False
                Me.pnlRptSort_TempCards.Visible = False
                Me.pnlRptSort_CardLoc.Visible = False
                Me.pnlRptSort_SysUsr.Visible = False
                Me.pnlRptSort_SysGrp.Visible = True
                Me.pnlRptSort_AuditTrail.Visible = False
                Me.pnlRptSort_DevInfo.Visible = False
                Me.PnlRptSort_Unreg.Visible = False
                Me.PnlRptSort_APBStatus.Visible = False
                Me.pnlSecurityStatus.Visible = False
                Me.pnlRptSort_SysGrp.BringToFront()
                Call Me.GetSysGrpValues()
            Case 10 ' Audit Trail Report
                Me.Text = "Report Sorting : Audit Trail"
                Me.Height = 234
                Me.pnlRptSort_DoorTimer.Visible = False
                Me.pnlRptSort_DoorTZ.Visible = False
                Me.pnlRptSort_DoorAcc.Visible = False
                Me.pnlRptSort_Person.Visible = False
                Me.pnlRptSort_Cards.Visible = False
                Me.pnlRptSort_TempCards.Visible = False
                Me.pnlRptSort_CardLoc.Visible = False
                Me.pnlRptSort_SysUsr.Visible = False
                Me.pnlRptSort_SysGrp.Visible = False
                Me.pnlRptSort_AuditTrail.Visible = True
                Me.pnlRptSort_DevInfo.Visible = False
                Me.PnlRptSort_Unreg.Visible = False
                Me.PnlRptSort_APBStatus.Visible = False
                Me.pnlSecurityStatus.Visible = False
                Me.pnlRptSort_AuditTrail.BringToFront()
                Call Me.GetAuditTrailValues()
            Case 11 ' Access Device Report
                Me.Text = "Report Sorting : Access Device"
                Me.Height = 310
                Me.pnlRptSort_DoorTimer.Visible = False
                Me.pnlRptSort_DoorTZ.Visible = False
                Me.pnlRptSort_DoorAcc.Visible = False
                Me.pnlRptSort_Person.Visible = False
                Me.pnlRptSort_Cards.Visible = False
                Me.pnlRptSort_TempCards.Visible = False
                Me.pnlRptSort_CardLoc.Visible = False
                Me.pnlRptSort_SysUsr.Visible = False
                Me.pnlRptSort_SysGrp.Visible = False
                Me.pnlRptSort_AuditTrail.Visible = False
                Me.pnlRptSort_DevInfo.Visible = True
                Me.PnlRptSort_Unreg.Visible = False
                Me.PnlRptSort_APBStatus.Visible = False
                Me.pnlSecurityStatus.Visible = False
                Me.pnlRptSort_DevInfo.BringToFront()
                ' The access device panel is filled by three separate loaders, called one after
                ' another.
                Call Me.PopulateDevInfo()
                Call Me.PopulateAreaIn()
                Call Me.PopulateAreaOut()
            Case 12 ' Unregistered Card List Report
                Me.Text = "Report Sorting : Unregistered Card List Report"
                Me.Height = 255
                Me.pnlRptSort_DoorTimer.Visible = False
                Me.pnlRptSort_DoorTZ.Visible = False
                Me.pnlRptSort_DoorAcc.Visible = False
                Me.pnlRptSort_Person.Visible = False
                Me.pnlRptSort_Cards.Visible = False
                Me.pnlRptSort_TempCards.Visible = False
                Me.pnlRptSort_CardLoc.Visible = False
                Me.pnlRptSort_SysUsr.Visible = False
                Me.pnlRptSort_SysGrp.Visible = False
                Me.pnlRptSort_AuditTrail.Visible = False
                Me.pnlRptSort_DevInfo.Visible = False
                Me.PnlRptSort_Unreg.Visible = True
                Me.PnlRptSort_APBStatus.Visible = False
                Me.pnlSecurityStatus.Visible = False
                Me.PnlRptSort_Unreg.BringToFront()
                Call Me.PopulateDevTag()
            Case 13 ' APB Status
                Me.Text = "Report Sorting : APB Status Report"
                Me.pnlRptSort_DoorTimer.Visible = False
                Me.pnlRptSort_DoorTZ.Visible = False
                Me.pnlRptSort_DoorAcc.Visible = False
                Me.pnlRptSort_Person.Visible = False
                Me.pnlRptSort_Cards.Visible = False
                Me.pnlRptSort_TempCards.Visible = False
                Me.pnlRptSort_CardLoc.Visible = False
                Me.pnlRptSort_SysUsr.Visible = False
                Me.pnlRptSort_SysGrp.Visible = False
                Me.pnlRptSort_AuditTrail.Visible = False
                Me.pnlRptSort_DevInfo.Visible = False
                Me.PnlRptSort_Unreg.Visible = False
                Me.PnlRptSort_APBStatus.Visible = True
                Me.pnlSecurityStatus.Visible = False
                ' The sort-by choice is reset to its first entry before LoadAPBStatus runs, so the
                ' panel always opens on the first sort option.
                Me.cbbAPB_SortBy.SelectedIndex = 0
                Me.PnlRptSort_APBStatus.BringToFront()
                Call LoadAPBStatus()
            Case 14 ' Security Status Report
                Me.Text = "Report Sorting : Security Status Report"
                Me.Height = 315
                Me.pnlRptSort_DoorTimer.Visible = False
                Me.pnlRptSort_DoorTZ.Visible = False
                Me.pnlRptSort_DoorAcc.Visible = False
                Me.pnlRptSort_Person.Visible = False
                Me.pnlRptSort_Cards.Visible = False
                Me.pnlRptSort_TempCards.Visible = False
                Me.pnlRptSort_CardLoc.Visible = False
                Me.pnlRptSort_SysUsr.Visible = False
                Me.pnlRptSort_SysGrp.Visible = False
                Me.pnlRptSort_AuditTrail.Visible = False
                Me.pnlRptSort_DevInfo.Visible = False
                Me.PnlRptSort_Unreg.Visible = False
                Me.PnlRptSort_APBStatus.Visible = False
                Me.pnlSecurityStatus.Visible = True
                ' As with APB status, the order-by choice is reset to its first entry before the
                ' panel's data is loaded.
                Me.cbbSecuritySta_OrderBY.SelectedIndex = 0
                Me.pnlSecurityStatus.BringToFront()
                Call Me.LoadSecurityStatus()

        End Select

    End Sub
    ''' <summary>
    ''' Fills both door timer range combos with the reader tags returned under the QueryCtrlType_MF
    ''' filter, in tag order. On a failed query the user is warned, the statement is logged and the
    ''' routine exits with the combos empty. The Finally block still closes SQL, because Finally
    ''' runs on Exit Sub.
    ''' </summary>
    Private Sub GetDoorTimerValues()

        ' The target database is assigned before the query runs, and the shared SQL object is
        ' closed again in Finally.
        SQL.DBServer = DBPath
        Try
            Dim sSql As String
            Dim alTemp As ArrayList
            Dim alTempDoorTag As String()
            Dim i As Integer
            Dim sTmp As String()

            'Door Tag
            sSql = "SELECT ReaderTag FROM Reader " & QueryCtrlType_MF & " ORDER BY ReaderTag"
            ' Both lists are cleared before the query, so a repeat call or a failed query leaves
            ' no stale tags from an earlier fill.
            alTemp = New ArrayList
            With cboRptSort_DoorTmrStart.Items
                .Clear()
            End With
            With cboRptSort_DoorTmrEnd.Items
                .Clear()
            End With
            If Not SQL.ExecuteSQLQuery(sSql, alTemp) Then
                MsgBox("Unable to retrieve the door tag names from the database", MsgBoxStyle.Exclamation, "MAIS - Report Sort")
                LOG.WriteErrLog(ActLog.EventType.gErr, "frmRptSort - GetDoorTimerValues : Failed to retrieve info from Reader table <" & sSql & ">")
                Exit Sub
            End If
            ' With no rows the combos stay empty and no SelectedIndex is set, since index 0 would
            ' be out of range.
            If alTemp.Count > 0 Then
                ReDim alTempDoorTag(alTemp.Count - 1)
                For i = 0 To alTemp.Count - 1
                    ' Rows come back as pipe-delimited strings and only the first field, the tag,
                    ' is kept; a row "D01 |x" gives "D01".
                    sTmp = Split(CStr(alTemp(i)), "|")
                    alTempDoorTag(i) = Trim(sTmp(0))
                Next i
                cboRptSort_DoorTmrStart.Items.AddRange(alTempDoorTag)
                cboRptSort_DoorTmrEnd.Items.AddRange(alTempDoorTag)
                ' Both combos start on the first tag, so the initial range covers that one reader
                ' until the user widens it or ticks show-all.
                cboRptSort_DoorTmrStart.SelectedIndex = 0
                cboRptSort_DoorTmrEnd.SelectedIndex = 0
            End If
        Catch ex As Exception
            ' Exceptions are only logged; unlike the failed-query path, no message box is shown.
            LOG.WriteErrLog(ActLog.EventType.gErr, "frmRptSort - GetDoorTimerValues : " & ex.Message)
        Finally
            SQL.Close()
        End Try

    End Sub


    ''' <summary>
    ''' Ticking show-all selects the first tag as start and the last as end, so tags A, B, C give
    ''' the range A to C. Unticking does nothing.
    ''' </summary>
    Private Sub chkRptSort_DoorTmrShowAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRptSort_DoorTmrShowAll.CheckedChanged

        If chkRptSort_DoorTmrShowAll.Checked Then
            cboRptSort_DoorTmrStart.SelectedIndex = 0
            cboRptSort_DoorTmrEnd.SelectedIndex = cboRptSort_DoorTmrEnd.Items.Count - 1
            ' The index changes above raise DoorTmr_SelectedIndexChanged, which unticks the box,
            ' so it is ticked again here to keep show-all displayed.
            chkRptSort_DoorTmrShowAll.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' Shared by both combos: any change to either end of the range, whether made by the user or by
    ''' code, unticks show-all.
    ''' </summary>
    Private Sub DoorTmr_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRptSort_DoorTmrStart.SelectedIndexChanged, cboRptSort_DoorTmrEnd.SelectedIndexChanged

        If chkRptSort_DoorTmrShowAll.Checked Then chkRptSort_DoorTmrShowAll.Checked = False

    End Sub

    ''' <summary>
    ''' Builds the door timer report query into the shared QueryString without running it. The inner
    ''' join drops reader timers whose TimerTag has no Timer row, and rows sort by reader tag, then
    ''' by timer set number.
    ''' </summary>
    Private Sub CreateDoorTimerQuery()

        ' The range is an inclusive string comparison on ReaderTag. Single quotes in the combo
        ' text are doubled, so O'Hara becomes 'O''Hara'. If the start tag sorts after the end tag,
        ' no rows match.
        QueryString = "SELECT ReaderTimer.ReaderTag, ReaderTimer.RdrTmrSetNo, ReaderTimer.TimerTag AS RdrTmrTag, Timer.StartTime01, Timer.EndTime01, Timer.StartTime02, Timer.EndTime02 FROM ReaderTimer INNER JOIN Timer ON ReaderTimer.TimerTag = Timer.TimerTag WHERE (ReaderTimer.ReaderTag >= '" & Replace(cboRptSort_DoorTmrStart.Text, "'", "''") & "' AND ReaderTimer.ReaderTag <= '" & Replace(cboRptSort_DoorTmrEnd.Text, "'", "''") & "') ORDER BY ReaderTimer.ReaderTag, ReaderTimer.RdrTmrSetNo"

    End Sub

    ''' <summary>
    ''' Uses the same fill pattern as GetDoorTimerValues for the timezone range combos, but the
    ''' reader filter depends on IsVisitorRpt.
    ''' </summary>
    Private Sub GetDoorTZValues()

        SQL.DBServer = DBPath
        Try
            Dim sSql As String
            Dim alTemp As ArrayList
            Dim alTempDoorTag As String()
            Dim i As Integer
            Dim sTmp As String()

            'Door Tag
            If IsVisitorRpt Then
                ' Visitor reports restrict readers with the QueryCtrlType_L condition, while other
                ' reports list every reader.
                sSql = "SELECT ReaderTag FROM Reader WHERE " & QueryCtrlType_L & " ORDER BY ReaderTag"
            Else
                sSql = "SELECT ReaderTag FROM Reader ORDER BY ReaderTag"
            End If
            alTemp = New ArrayList
            With cboRptSort_DoorTZStart.Items
                .Clear()
            End With
            With cboRptSort_DoorTZEnd.Items
                .Clear()
            End With
            ' On failure both timezone combos remain cleared.
            If Not SQL.ExecuteSQLQuery(sSql, alTemp) Then
                MsgBox("Unable to retrieve the door tag names from the database", MsgBoxStyle.Exclamation, "MAIS - Report Sort")
                LOG.WriteErrLog(ActLog.EventType.gErr, "frmRptSort - GetDoorTZValues : Failed to retrieve info from Reader table <" & sSql & ">")
                Exit Sub
            End If
            If alTemp.Count > 0 Then
                ReDim alTempDoorTag(alTemp.Count - 1)
                For i = 0 To alTemp.Count - 1
                    sTmp = Split(CStr(alTemp(i)), "|")
                    alTempDoorTag(i) = Trim(sTmp(0))
                Next i
                cboRptSort_DoorTZStart.Items.AddRange(alTempDoorTag)
                cboRptSort_DoorTZEnd.Items.AddRange(alTempDoorTag)
                cboRptSort_DoorTZStart.SelectedIndex = 0
                cboRptSort_DoorTZEnd.SelectedIndex = 0
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ActLog.EventType.gErr, "frmRptSort - GetDoorTZValues : " & ex.Message)
        Finally
            SQL.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Mirrors the door timer show-all handler for the timezone range; the final re-tick undoes the
    ''' clearing done by DoorTZ_SelectedIndexChanged.
    ''' </summary>
    Private Sub chkRptSort_DoorTZShowAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRptSort_DoorTZShowall.CheckedChanged

        If chkRptSort_DoorTZShowall.Checked Then
            cboRptSort_DoorTZStart.SelectedIndex = 0
            ' The end index is taken from the start combo's count, which equals the end combo's
            ' count because both were filled from the same array.
            cboRptSort_DoorTZEnd.SelectedIndex = cboRptSort_DoorTZStart.Items.Count - 1
            chkRptSort_DoorTZShowall.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' Any change to either timezone combo unticks show-all.
    ''' </summary>
    Private Sub DoorTZ_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRptSort_DoorTZStart.SelectedIndexChanged, cboRptSort_DoorTZEnd.SelectedIndexChanged

        If chkRptSort_DoorTZShowall.Checked Then chkRptSort_DoorTZShowall.Checked = False

    End Sub

    ''' <summary>
    ''' Builds the door timezone report query into QueryString. Every day column, TimerMon through
    ''' TimerHol, holds the same TZTag value under a different alias.
    ''' </summary>
    Private Sub CreateDoorTZQuery()

        Dim visitorStr As String = Nothing
        ' For visitor reports, three controller type codes are required, and the trailing AND
        ' joins this condition to the range test. Otherwise visitorStr stays Nothing, which the &
        ' operator treats as an empty string.
        If IsVisitorRpt Then visitorStr = " (Reader.ControllerType = '04' OR Reader.ControllerType = '07' or Reader.ControllerType = '0A') AND "

        ' When arrModule contains "IMXcess", the controller-type fragment is left out and only the
        ' visitor and range conditions apply.
        If arrModule.IndexOf("IMXcess") >= 0 Then
            QueryString = "SELECT SetNo AS [RdrTZSetNo], TZTag AS [RdrTZTag], ReaderTimezone.ReaderTag, TZTag AS [TimerMon], TZTag AS [TimerTue], TZTag AS [TimerWed], TZTag AS [TimerThu], TZTag AS [TimerFri], TZTag AS [TimerSat], TZTag AS [TimerSun], TZTag AS [TimerHol] FROM ReaderTimezone INNER JOIN Reader ON ReaderTimezone.ReaderTag = Reader.ReaderTag WHERE " & visitorStr & " (ReaderTimezone.ReaderTag >= '" & Replace(cboRptSort_DoorTZStart.Text, "'", "''") & "' AND ReaderTimezone.ReaderTag <= '" & Replace(cboRptSort_DoorTZEnd.Text, "'", "''") & "') ORDER BY ReaderTimezone.ReaderTag, ReaderTimezone.SetNo"
        Else
            ' QueryCtrlType_MFR is followed by AND, so it supplies the WHERE keyword and the first
            ' condition, and the visitor and range tests are appended to it.
            QueryString = "SELECT SetNo AS [RdrTZSetNo], TZTag AS [RdrTZTag], ReaderTimezone.ReaderTag, TZTag AS [TimerMon], TZTag AS [TimerTue], TZTag AS [TimerWed], TZTag AS [TimerThu], TZTag AS [TimerFri], TZTag AS [TimerSat], TZTag AS [TimerSun], TZTag AS [TimerHol] FROM ReaderTimezone INNER JOIN Reader ON ReaderTimezone.ReaderTag = Reader.ReaderTag " & QueryCtrlType_MFR & " AND " & visitorStr & " (ReaderTimezone.ReaderTag >= '" & Replace(cboRptSort_DoorTZStart.Text, "'", "''") & "' AND ReaderTimezone.ReaderTag <= '" & Replace(cboRptSort_DoorTZEnd.Text, "'", "''") & "') ORDER BY ReaderTimezone.ReaderTag, ReaderTimezone.SetNo"
        End If

    End Sub


    ''' <summary>
    ''' Fills the door accessibility range combos with distinct access tags, taken from
    ''' Visitor_DoorAccessibility for visitor reports and from Accessibility otherwise. DISTINCT
    ''' keeps a tag that spans several doors from appearing more than once.
    ''' </summary>
    Private Sub GetDoorAccValues()

        SQL.DBServer = DBPath
        Try
            Dim sSql As String
            Dim alTemp As ArrayList
            Dim alTempDoorAccTag As String()
            Dim i As Integer
            Dim sTmp As String()

            If IsVisitorRpt Then
                sSql = "SELECT DISTINCT AccTag FROM Visitor_DoorAccessibility ORDER BY AccTag"
            Else
                sSql = "SELECT DISTINCT AccTag FROM Accessibility ORDER BY AccTag"
            End If
            alTemp = New ArrayList
            With cboRptSort_DoorAccStart.Items
                .Clear()
            End With
            With cboRptSort_DoorAccEnd.Items
                .Clear()
            End With
            If Not SQL.ExecuteSQLQuery(sSql, alTemp) Then
                MsgBox("Unable to retrieve the door accessibility tag names from the database", MsgBoxStyle.Exclamation, "MAIS - Report Sort")
                LOG.WriteErrLog(ActLog.EventType.gErr, "frmRptSort - GetDoorAccValues : Failed to retrieve info from Visitor_Accessibility table <" & sSql & ">")
                Exit Sub
            End If
            If alTemp.Count > 0 Then
                ReDim alTempDoorAccTag(alTemp.Count - 1)
                For i = 0 To alTemp.Count - 1
                    sTmp = Split(CStr(alTemp(i)), "|")
                    alTempDoorAccTag(i) = Trim(sTmp(0))
                Next i
                cboRptSort_DoorAccStart.Items.AddRange(alTempDoorAccTag)
                cboRptSort_DoorAccEnd.Items.AddRange(alTempDoorAccTag)
                ' As with door timers, both ends start on the first tag.
                cboRptSort_DoorAccStart.SelectedIndex = 0
                cboRptSort_DoorAccEnd.SelectedIndex = 0
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ActLog.EventType.gErr, "frmRptSort - GetDoorAccValues : " & ex.Message)
        Finally
            SQL.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Uses the same show-all behaviour as the door timer check box: the range runs from the first
    ''' tag to the last, and the box is re-ticked after the combo handler unticks it.
    ''' </summary>
    Private Sub chkRptSort_DoorAccShowAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRptSort_DoorAccShowall.CheckedChanged

        If chkRptSort_DoorAccShowall.Checked Then
            cboRptSort_DoorAccStart.SelectedIndex = 0
            cboRptSort_DoorAccEnd.SelectedIndex = cboRptSort_DoorAccEnd.Items.Count - 1
            chkRptSort_DoorAccShowall.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' Any change to either accessibility combo unticks show-all.
    ''' </summary>
    Private Sub DoorAcc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRptSort_DoorAccStart.SelectedIndexChanged, cboRptSort_DoorAccEnd.SelectedIndexChanged

        If chkRptSort_DoorAccShowall.Checked Then chkRptSort_DoorAccShowall.Checked = False

    End Sub

    ''' <summary>
    ''' Builds the door accessibility report query into QueryString. Each access row is joined to
    ''' ReaderTimezone on both door tag and set number, then to Timezone, so an access entry without
    ''' a matching reader timezone set is dropped.
    ''' </summary>
    Private Sub CreateDoorAccQuery()
        Dim TableName As String = Nothing
        ' For visitor reports, an extra inner join keeps only access tags that also appear in
        ' Visitor_DoorAccessibility. Otherwise TableName is Nothing and adds nothing to the
        ' string.
        If IsVisitorRpt Then TableName = " INNER JOIN Visitor_DoorAccessibility ON Accessibility.AccTag = Visitor_DoorAccessibility.AccTag "
        'Control Type Query
        QueryString = "SELECT Accessibility.AccTag AS [DoorAccTag], Accessibility.DoorTag AS [RdrTag], Timezone.TZTag AS [RdrTZTag], Accessibility.Description, Timezone.TZTag AS [TimerMon], Timezone.TZTag AS [TimerTue], Timezone.TZTag AS [TimerWed], Timezone.TZTag AS [TimerThu], Timezone.TZTag AS [TimerFri], Timezone.TZTag AS [TimerSat], Timezone.TZTag AS [TimerSun], Timezone.TZTag AS [TimerHol] FROM Accessibility " & TableName & " INNER JOIN ReaderTimezone ON Accessibility.DoorTag = ReaderTimezone.ReaderTag AND Accessibility.SetNo = ReaderTimezone.SetNo INNER JOIN Timezone ON ReaderTimezone.TZTag = Timezone.TZTag WHERE (Accessibility.AccTag >= '" & Replace(Trim(cboRptSort_DoorAccStart.Text), "'", "''") & "') AND (Accessibility.AccTag <= '" & Replace(Trim(cboRptSort_DoorAccEnd.Text), "'", "''") & "') ORDER BY DoorAccTag"

    End Sub

    ''' <summary>
    ''' Loads the personnel panel's lists in turn, then sets both join-date pickers to the current
    ''' date and time.
    ''' </summary>
    Private Sub GetPersonnelValues()

        Call Me.GetStaffNo()
        Call Me.GetName()
        Call Me.GetDept()
        Call Me.GetPost()
        Me.dtpRptSort_PersonJoinedStart.Value = Date.Now
        Me.dtpRptSort_PersonJoinedEnd.Value = Date.Now

    End Sub

    ''' <summary>
    ''' Fills the staff number range combos with distinct staff numbers in ascending order, using
    ''' the same query, split and trim steps as the door loaders.
    ''' </summary>
    Private Sub GetStaffNo()

        SQL.DBServer = DBPath
        Try
            Dim sSql As String
            Dim alTemp As ArrayList
            Dim alTempStaffNo As String()
            Dim i As Integer
            Dim sTmp As String()

            sSql = "SELECT DISTINCT StaffNo FROM Personnel ORDER BY StaffNo"
            alTemp = New ArrayList
            With cboRptSort_PersonStfNoStart.Items
                .Clear()
            End With
            With cboRptSort_PersonStfNoEnd.Items
                .Clear()
            End With
            ' A failed query warns, logs and returns with both staff combos empty.
            If Not SQL.ExecuteSQLQuery(sSql, alTemp) Then
                MsgBox("Unable to retrieve staff no data from the database", MsgBoxStyle.Exclamation, "MAIS - Report Sort")
                LOG.WriteErrLog(ActLog.EventType.gErr, "frmRptSort - GetStaffNo : Failed to retrieve info from Personnel table <" & sSql & ">")
                Exit Sub
            End If
            If alTemp.Count > 0 Then
                ReDim alTempStaffNo(alTemp.Count - 1)
                For i = 0 To alTemp.Count - 1
                    sTmp = Split(CStr(alTemp(i)), "|")
                    alTempStaffNo(i) = Trim(sTmp(0))
                Next i
                cboRptSort_PersonStfNoStart.Items.AddRange(alTempStaffNo)
                cboRptSort_PersonStfNoEnd.Items.AddRange(alTempStaffNo)
                cboRptSort_PersonStfNoStart.SelectedIndex = 0
                ' Unlike the door loaders, the end combo starts on the last number, so the initial
                ' range spans every staff number; with 001, 002 and 003 the range is 001 to 003.
                cboRptSort_PersonStfNoEnd.SelectedIndex = cboRptSort_PersonStfNoEnd.Items.Count - 1
            End If
        Catch ex As Exception
            ' Exceptions are logged without a message box.
            LOG.WriteErrLog(ActLog.EventType.gErr, "frmRptSort - GetStaffNo : " & ex.Message)
        End Try

    End Sub


#End Region

End Class
