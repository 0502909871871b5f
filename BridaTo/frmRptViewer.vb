''' <summary>
''' Lists the available reports by category in a list box and opens the chosen one in a modal
''' dialog. On load the full list is built, the categories are adjusted for the modules named in
''' arrModule, and each category radio button reloads the list using its own caption as the category
''' key. A mouse click on a list entry passes that entry's text to SelectRpt. SelectRpt copies the
''' caller-supplied labels, database path and query settings onto a new report form and maps the
''' text to a report number. The public fields must be set before the form loads, because the
''' listing reads them then.
''' </summary>
Public Class frmRptViewer

    Public DBPath As String
    Public Attd As ArrayList
    ''' <summary>
    ''' Display labels for personnel, staff, position and department. LoadValue builds three list
    ''' entries from them and SelectRpt matches those same strings, so the labels must not change
    ''' between the two calls.
    ''' </summary>
    Public CPersonnel As String, CStaff As String, CPosition As String, CDepartment As String
    ''' <summary>
    ''' Query settings passed through unchanged. QueryDevType_D goes only to the time attendance
    ''' form; the others go only to the report form.
    ''' </summary>
    Public QueryCtrlType_L As String, QueryDevType_CP As String, QueryDevType_D As String
    Public QueryCtrlType_CP As String, QueryCtrlType_MF As String, QueryCtrlType_MFR As String
    ''' <summary>
    ''' Module names. Only "CarParkLimit", "LiftLimit" and "Door" are looked up here. If the list is
    ''' left empty, the door and timezone reports are listed and the Door-only entries are not.
    ''' </summary>
    Public arrModule As New ArrayList


    Private Sub frmRptViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lboxRpt_All.Items.Clear()
        LoadValue("All")
        HideCategory()
        ' Setting Checked raises CheckedChanged when the button was unchecked, which rebuilds the
        ' All list through the shared handler.
        rbtnRpt_All.Checked = True
    End Sub

    ''' <summary>
    ''' Rebuilds the list box from scratch for one category name. The name must equal a radio button
    ''' caption; any other name leaves the list empty.
    ''' </summary>
    Private Sub LoadValue(ByVal Category As String)
        Dim strArrName() As String
        Dim ilbox As Integer

        lboxRpt_All.Items.Clear()

        Dim arrListing As New ArrayList

        Select Case Category
            Case "All"
                arrListing.Add("Access Device Report")
                arrListing.Add("Activity Report")
                arrListing.Add("Area Report")
                arrListing.Add("Audit Trail Report")
                arrListing.Add("Card Report")
                arrListing.Add("Card Category Report")
                arrListing.Add("Card Location Report")
                arrListing.Add(CDepartment & " Report")
                arrListing.Add("Monitor Security Status Report")
                arrListing.Add(CPersonnel & " Report")
                arrListing.Add(CPosition & " Report")
                arrListing.Add("Reader Report")
                arrListing.Add("System Group Settings Report")
                arrListing.Add("System User Report")
                arrListing.Add("Temporary Card Report")
                arrListing.Add("Terminal Server Info Report")
                arrListing.Add("Unregistered Card List Report")
                ' Without CarParkLimit the door, holiday, timer and timezone reports appear; with
                ' it, APB Status takes their place.
                If arrModule.IndexOf("CarParkLimit") < 0 Then
                    arrListing.Add("Door Accessibility Report")
                    arrListing.Add("Door Timezone Report")
                    arrListing.Add("Holiday Report")
                    arrListing.Add("Timezone Report")
                    arrListing.Add("Timer Report")
                Else
                    arrListing.Add("APB Status Report")
                End If
                If arrModule.IndexOf("Door") >= 0 Then
                    arrListing.Add("Alarm Acknowledge List Report")
                    ' The guard stops a second APB entry: when both CarParkLimit and Door are
                    ' loaded, the Else branch above has already added it.
                    If arrListing.IndexOf("APB Status Report") < 0 Then arrListing.Add("APB Status Report")
                    arrListing.Add("Time Attendance Report")
                End If

            Case "Card"
                arrListing.Add("Card Report")
                arrListing.Add("Card Category Report")
                arrListing.Add("Card Location Report")
                arrListing.Add(CDepartment & " Report")
                arrListing.Add(CPersonnel & " Report")
                arrListing.Add(CPosition & " Report")
                arrListing.Add("Temporary Card Report")

            Case "Device"
                arrListing.Add("Access Device Report")
                If arrModule.IndexOf("CarParkLimit") < 0 Then
                    arrListing.Add("Door Accessibility Report")
                    arrListing.Add("Door Timezone Report")
                    arrListing.Add("Holiday Report")
                    arrListing.Add("Timer Report")
                    arrListing.Add("Timezone Report")
                End If

            Case "Map"
                arrListing.Add("Area Report")

            Case "Setting"
                arrListing.Add("System Group Settings Report")
                arrListing.Add("System User Report")

            Case "Time Attendance"
                arrListing.Add("Time Attendance Report")

            Case "Others"
                arrListing.Add("Activity Report")
                arrListing.Add("Audit Trail Report")
                arrListing.Add("Monitor Security Status Report")
                arrListing.Add("Reader Report")
                arrListing.Add("Terminal Server Info Report")
                arrListing.Add("Unregistered Card List Report")
                If arrModule.IndexOf("Door") >= 0 Then
                    arrListing.Add("Alarm Acknowledge List Report")
                    arrListing.Add("APB Status Report")
                End If
        End Select

        ' For an empty listing this is ReDim to -1, which gives a zero-length array, so the loop
        ' is skipped and nothing is added.
        ReDim strArrName(arrListing.Count - 1)
        For ilbox = 0 To arrListing.Count - 1
            strArrName(ilbox) = arrListing(ilbox)
        Next ilbox

        lboxRpt_All.Items.AddRange(strArrName)

    End Sub

    Private Sub rbtnRpt_All_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtnRpt_All.CheckedChanged, _
                                                                                                          rbtnRpt_Card.CheckedChanged, _
                                                                                                          rbtnRpt_Dev.CheckedChanged, _
                                                                                                          rbtnRpt_Map.CheckedChanged, _
                                                                                                          rbtnRpt_Setting.CheckedChanged, _
                                                                                                          rbtnRpt_TA.CheckedChanged, _
                                                                                                          rbtnRpt_Others.CheckedChanged

        ' The caption is the category key, so the TA button renamed by HideCategory loads the
        ' Others list. The event fires for the button being cleared as well as the one being set.
        LoadValue(sender.text)

    End Sub


    ''' <summary>
    ''' Opens the report named by a list entry. Settings are copied before the name is matched, so
    ''' the viewer is ready whichever case is taken.
    ''' </summary>
    Private Sub SelectRpt(ByVal SelRptName As String)
        Try
            Dim frmRpt As New frmReport.frmReportViewer
            Dim ReportNo As Integer = 0
            Dim frmAttd As frmTimeAttd.frmTimeAttd

            frmRpt.CPersonnel = Me.CPersonnel
            frmRpt.CPosition = Me.CPosition
            frmRpt.CStaff = Me.CStaff
            frmRpt.CDepartment = Me.CDepartment
            frmRpt.DBPath = Me.DBPath
            frmRpt.QueryCtrlType_L = Me.QueryCtrlType_L
            frmRpt.QueryDevType_CP = Me.QueryDevType_CP
            frmRpt.QueryCtrlType_MF = Me.QueryCtrlType_MF
            frmRpt.QueryCtrlType_MFR = Me.QueryCtrlType_MFR
            frmRpt.QueryCtrlType_CP = Me.QueryCtrlType_CP
            frmRpt.arrModule = Me.arrModule

            ' Cases are tested in order, so a custom label that produces the same text as a fixed
            ' name takes the earlier case. For example, CPersonnel "Card" gives "Card Report",
            ' which hits the Card case.
            Select Case SelRptName

                Case "System User Report"
                    ReportNo = frmReport.eReports.SystemUser

                Case "System Group Settings Report"
                    ReportNo = frmReport.eReports.SystemGroup

                Case "Card Report"
                    ReportNo = frmReport.eReports.Card

                Case CPersonnel & " Report"
                    ReportNo = frmReport.eReports.Personnel

                Case CPosition & " Report"
                    ReportNo = frmReport.eReports.Position

                Case CDepartment & " Report"
                    ReportNo = frmReport.eReports.Department

                Case "Card Category Report"
                    ReportNo = frmReport.eReports.CardCategory

                Case "Temporary Card Report"
                    ReportNo = frmReport.eReports.TempCard

                Case "Card Location Report"
                    ReportNo = frmReport.eReports.CardLocation

                Case "Door Accessibility Report"
                    ReportNo = frmReport.eReports.DoorAccessibility

                Case "Door Timezone Report"
                    ReportNo = frmReport.eReports.DoorTimezone

                Case "Holiday Report"
                    ReportNo = frmReport.eReports.Holiday

                Case "Timer Report"
                    ReportNo = frmReport.eReports.Timer

                Case "Timezone Report"
                    ReportNo = frmReport.eReports.Timezone

                ' Time attendance uses its own modal form, opened on tab 2. ReportNo stays 0, so
                ' the report viewer below is skipped.
                Case "Time Attendance Report"
                    ReportNo = 0
                    frmAttd = New frmTimeAttd.frmTimeAttd
                    frmAttd.DBPath = Me.DBPath
                    frmAttd.Attd = Me.Attd
                    frmAttd.SelTab = 2
                    frmAttd.CPersonnel = Me.CPersonnel
                    frmAttd.CPosition = Me.CPosition
                    frmAttd.CDepartment = Me.CDepartment
                    frmAttd.CStaff = Me.CStaff
                    frmAttd.QueryDevType_D = Me.QueryDevType_D
                    frmAttd.ShowDialog(Me)
                    frmAttd.Dispose()
                Case "Audit Trail Report"
                    ReportNo = frmReport.eReports.Audit

                Case "Activity Report"
                    ReportNo = frmReport.eReports.Activity

                Case "Area Report"
                    ReportNo = frmReport.eReports.Area

                Case "Alarm Acknowledge List Report"
                    ReportNo = frmReport.eReports.AlarmAck

                Case "Reader Report"
                    ReportNo = frmReport.eReports.Reader

                Case "Terminal Server Info Report"
                    ReportNo = frmReport.eReports.ReaderTermSvr

                Case "Access Device Report"
                    ReportNo = frmReport.eReports.Device

                Case "Unregistered Card List Report"
                    ReportNo = frmReport.eReports.UnRegCardlist

                Case "APB Status Report"
                    ReportNo = frmReport.eReports.APBTrans

                Case "Monitor Security Status Report"
                    ReportNo = frmReport.eReports.SecurityStatus

                ' Unrecognised names leave ReportNo at 0, so nothing opens.
                Case Else


            End Select

            ' Processes pending window messages before the report dialog is shown.
            Application.DoEvents()

            If ReportNo <> 0 Then
                frmRpt.WhichReport = ReportNo
                frmRpt.ShowDialog(Me)
            End If
            ' Disposed here, as frmMain disposes this list (see ButtonReport).
            frmRpt.Dispose()

        Catch ex As Exception
            ' Errors are logged with the form and method name and are not rethrown, so the click
            ' handler that called this carries on.
            Dim ilog As New clsLogs.clsLogs
            ilog.WriteErrLog(0, "frmRptViewer - SelectRpt : " & ex.Message)
        End Try

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' With either limit module, the TA button is relabelled "Others" and stands in for the hidden
    ''' Others button, because its caption drives LoadValue.
    ''' </summary>
    Private Sub HideCategory()
        If (arrModule.IndexOf("CarParkLimit") >= 0) Or (arrModule.IndexOf("LiftLimit") >= 0) Then
            rbtnRpt_TA.Text = "Others"
            rbtnRpt_Others.Visible = False
        End If
    End Sub

    Private Sub lboxRpt_All_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lboxRpt_All.MouseClick
        ' A click that leaves nothing selected only clears the selection.
        If lboxRpt_All.SelectedItem = Nothing Then
            lboxRpt_All.ClearSelected()
        Else
            ' The sender is the list box, whose Text is the selected entry's text. Clearing
            ' afterwards means the next click must select an entry again, so the same report can
            ' be reopened.
            SelectRpt(sender.text)
            lboxRpt_All.ClearSelected()
        End If
    End Sub

End Class
